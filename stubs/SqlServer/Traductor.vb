' Sustituto de SQL Server (stand-in): traduce el T-SQL que manda el programa y que traen los
' scripts de db/ al SQL de SQLite. Parte el texto en piezas (tokens), separa las sentencias de un
' lote, completa lo que SQLite pide (FROM en DELETE, INTO en INSERT, la lista de columnas de un
' INSERT sin ella), cambia MONTH/YEAR/DAY, LEFT y LEN por sus equivalentes y pone las fechas
' literales en la forma canónica con que se guardan.
Imports System.Globalization
Imports System.Text

Public Enum TipoToken
    Palabra
    Cadena
    Numero
    Parametro
    Simbolo
End Enum

Public Class Token
    Public Tipo As TipoToken
    Public Texto As String
    Public Posicion As Integer
    Public Corchetes As Boolean

    Public Sub New(tipo As TipoToken, texto As String, Optional posicion As Integer = -1)
        Me.Tipo = tipo
        Me.Texto = texto
        Me.Posicion = posicion
    End Sub

    ''' <summary>Palabra clave o símbolo igual a texto, sin distinguir mayúsculas.</summary>
    Public Function Es(texto As String) As Boolean
        Return (Tipo = TipoToken.Palabra AndAlso Not Corchetes OrElse Tipo = TipoToken.Simbolo) AndAlso
            String.Equals(Me.Texto, texto, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

''' <summary>Lo que se ejecuta en SQLite: el texto, los parámetros que nombra (en minúsculas) y
''' cuáles de ellos van contra una columna de fecha.</summary>
Public Class Traduccion
    Public Sql As String
    Public Parametros As New List(Of String)
    Public ParametrosFecha As New HashSet(Of String)
End Class

''' <summary>Tipos declarados de las columnas de una base (tablas y vistas) y las columnas que
''' llena un INSERT sin lista (todas menos la IDENTITY).</summary>
Public Class Esquema
    Public Tipos As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Columnas As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)

    Public Function Tipo(columna As String) As String
        Dim t As String = Nothing
        If Tipos.TryGetValue(columna, t) Then Return t
        Return ""
    End Function

    Public Function EsFecha(columna As String) As Boolean
        Dim t = Tipo(columna).ToLowerInvariant
        Return t.Contains("date") OrElse t.Contains("time")
    End Function
End Class

Public Module Traductor

    Private ReadOnly Iniciales As String() = {"INSERT", "UPDATE", "DELETE", "CREATE", "EXEC", "EXECUTE", "TRUNCATE", "DBCC", "USE", "SELECT"}
    Private ReadOnly Comparaciones As String() = {"=", "<>", "!=", "<", ">", "<=", ">="}
    Private ReadOnly TiposTexto As String() = {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}

    ' ---------------------------------------------------------------- tokens

    Public Function Tokenizar(texto As String) As List(Of Token)
        Dim lista As New List(Of Token)
        Dim n = texto.Length
        Dim i = 0
        While i < n
            Dim c = texto(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso texto(i + 1) = "-"c Then
                While i < n AndAlso texto(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso texto(i + 1) = "*"c Then
                Dim f = texto.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(f < 0, n, f + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso texto(i + 1) = "'"c) Then
                Dim inicio = i
                If c <> "'"c Then i += 1
                i += 1
                Dim sb As New StringBuilder
                Do
                    If i >= n Then Throw New ErrorSql(105, "Unclosed quotation mark after the character string '" & sb.ToString & "'.")
                    If texto(i) = "'"c Then
                        If i + 1 < n AndAlso texto(i + 1) = "'"c Then
                            sb.Append("'"c)
                            i += 2
                            Continue Do
                        End If
                        i += 1
                        Exit Do
                    End If
                    sb.Append(texto(i))
                    i += 1
                Loop
                lista.Add(New Token(TipoToken.Cadena, sb.ToString, inicio))
            ElseIf c = "["c OrElse c = """"c Then
                Dim cierre = If(c = "["c, "]"c, """"c)
                Dim f = texto.IndexOf(cierre, i + 1)
                If f < 0 Then f = n
                lista.Add(New Token(TipoToken.Palabra, texto.Substring(i + 1, f - i - 1), i) With {.Corchetes = True})
                i = f + 1
            ElseIf c = "@"c Then
                Dim f = i + 1
                While f < n AndAlso (Char.IsLetterOrDigit(texto(f)) OrElse "_@#$".IndexOf(texto(f)) >= 0) : f += 1 : End While
                lista.Add(New Token(TipoToken.Parametro, texto.Substring(i, f - i), i))
                i = f
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(texto(i + 1))) Then
                Dim f = i
                While f < n AndAlso (Char.IsDigit(texto(f)) OrElse texto(f) = "."c) : f += 1 : End While
                If f < n AndAlso (texto(f) = "e"c OrElse texto(f) = "E"c) Then
                    f += 1
                    If f < n AndAlso (texto(f) = "+"c OrElse texto(f) = "-"c) Then f += 1
                    While f < n AndAlso Char.IsDigit(texto(f)) : f += 1 : End While
                End If
                lista.Add(New Token(TipoToken.Numero, texto.Substring(i, f - i), i))
                i = f
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim f = i + 1
                While f < n AndAlso (Char.IsLetterOrDigit(texto(f)) OrElse "_#$".IndexOf(texto(f)) >= 0) : f += 1 : End While
                lista.Add(New Token(TipoToken.Palabra, texto.Substring(i, f - i), i))
                i = f
            Else
                Dim dos = If(i + 1 < n, texto.Substring(i, 2), "")
                If {"<=", ">=", "<>", "!=", "!<", "!>", "||"}.Contains(dos) Then
                    lista.Add(New Token(TipoToken.Simbolo, dos, i))
                    i += 2
                Else
                    lista.Add(New Token(TipoToken.Simbolo, c.ToString, i))
                    i += 1
                End If
            End If
        End While
        Return lista
    End Function

    ''' <summary>Texto para SQLite. Los parámetros van en minúsculas: SQL Server no distingue
    ''' mayúsculas en sus nombres y SQLite sí.</summary>
    Public Function Emitir(tokens As IList(Of Token)) As String
        Dim sb As New StringBuilder
        For i = 0 To tokens.Count - 1
            Dim t = tokens(i)
            Dim texto As String
            Select Case t.Tipo
                Case TipoToken.Cadena
                    texto = "'" & t.Texto.Replace("'", "''") & "'"
                Case TipoToken.Parametro
                    texto = t.Texto.ToLowerInvariant
                Case TipoToken.Palabra
                    texto = If(t.Corchetes, "[" & t.Texto & "]", t.Texto)
                Case Else
                    texto = t.Texto
            End Select
            If i > 0 Then
                Dim previo = tokens(i - 1)
                Dim pegado = t.Es(",") OrElse t.Es(")") OrElse t.Es(".") OrElse previo.Es("(") OrElse previo.Es(".") OrElse
                    (t.Es("(") AndAlso previo.Tipo = TipoToken.Palabra)
                If Not pegado Then sb.Append(" "c)
            End If
            sb.Append(texto)
        Next
        Return sb.ToString
    End Function

    ''' <summary>Índice del paréntesis que cierra el que está en k.</summary>
    Public Function Cierre(t As IList(Of Token), k As Integer) As Integer
        Dim nivel = 0
        For i = k To t.Count - 1
            If t(i).Es("(") Then nivel += 1
            If t(i).Es(")") Then
                nivel -= 1
                If nivel = 0 Then Return i
            End If
        Next
        Throw New ErrorSql(102, "Incorrect syntax near '('.")
    End Function

    ''' <summary>Rangos [inicio, fin) entre desde y hasta separados por comas del primer nivel.</summary>
    Public Function DividirComas(t As IList(Of Token), desde As Integer, hasta As Integer) As List(Of Integer())
        Dim rangos As New List(Of Integer())
        Dim nivel = 0
        Dim inicio = desde
        For i = desde To hasta - 1
            If t(i).Es("(") Then nivel += 1
            If t(i).Es(")") Then nivel -= 1
            If nivel = 0 AndAlso t(i).Es(",") Then
                rangos.Add({inicio, i})
                inicio = i + 1
            End If
        Next
        If hasta > inicio Then rangos.Add({inicio, hasta})
        Return rangos
    End Function

    Public Function Tramo(t As List(Of Token), rango As Integer()) As List(Of Token)
        Return t.GetRange(rango(0), rango(1) - rango(0))
    End Function

    ' ---------------------------------------------------------------- sentencias

    ''' <summary>Un lote de T-SQL puede traer varias sentencias seguidas sin punto y coma (los
    ''' INSERT de los scripts). Empieza una nueva con cada palabra inicial del primer nivel, salvo
    ''' el SELECT de un UNION o de un INSERT ... SELECT. CREATE VIEW/PROCEDURE llegan hasta el
    ''' final del lote, como en SQL Server.</summary>
    Public Function DividirSentencias(tokens As List(Of Token)) As List(Of List(Of Token))
        Dim res As New List(Of List(Of Token))
        Dim actual As New List(Of Token)
        Dim nivel = 0
        For Each t In tokens
            Dim cuerpo = actual.Count > 1 AndAlso actual(0).Es("CREATE") AndAlso
                (actual(1).Es("VIEW") OrElse actual(1).Es("PROC") OrElse actual(1).Es("PROCEDURE"))
            If nivel = 0 AndAlso Not cuerpo Then
                If t.Es(";") Then
                    If actual.Count > 0 Then res.Add(actual)
                    actual = New List(Of Token)
                    Continue For
                End If
                If actual.Count > 0 AndAlso t.Tipo = TipoToken.Palabra AndAlso Not t.Corchetes AndAlso
                        Iniciales.Contains(t.Texto.ToUpperInvariant) AndAlso Not Continua(actual, t) Then
                    res.Add(actual)
                    actual = New List(Of Token)
                End If
            End If
            If t.Es("(") Then nivel += 1
            If t.Es(")") Then nivel -= 1
            actual.Add(t)
        Next
        If actual.Count > 0 Then res.Add(actual)
        Return res
    End Function

    Private Function Continua(actual As List(Of Token), t As Token) As Boolean
        If Not t.Es("SELECT") Then Return False
        Dim previo = actual(actual.Count - 1)
        If previo.Es("UNION") OrElse previo.Es("ALL") OrElse previo.Es("EXCEPT") OrElse previo.Es("INTERSECT") Then Return True
        Return actual(0).Es("INSERT") AndAlso Not actual.Exists(Function(x) x.Es("VALUES"))
    End Function

    ''' <summary>SELECT, INSERT, UPDATE y DELETE.</summary>
    Public Function TraducirDml(tokens As List(Of Token), esquema As Esquema) As Traduccion
        Dim t As New List(Of Token)
        ' dbo.tabla es tabla: cada base es un archivo propio.
        For i = 0 To tokens.Count - 1
            If tokens(i).Es("dbo") AndAlso i + 1 < tokens.Count AndAlso tokens(i + 1).Es(".") Then
                i += 1
                Continue For
            End If
            t.Add(tokens(i))
        Next
        Dim tr As New Traduccion
        If t(0).Es("DELETE") AndAlso t.Count > 1 AndAlso Not t(1).Es("FROM") Then t.Insert(1, New Token(TipoToken.Palabra, "FROM"))
        If t(0).Es("INSERT") AndAlso t.Count > 1 AndAlso Not t(1).Es("INTO") Then t.Insert(1, New Token(TipoToken.Palabra, "INTO"))
        If t(0).Es("INSERT") Then ArreglarInsert(t, esquema, tr.ParametrosFecha)
        t = Reescribir(t, 0, t.Count)
        MarcarFechas(t, esquema, tr.ParametrosFecha)
        tr.Sql = Emitir(t)
        For Each x In t
            If x.Tipo = TipoToken.Parametro AndAlso Not tr.Parametros.Contains(x.Texto.ToLowerInvariant) Then tr.Parametros.Add(x.Texto.ToLowerInvariant)
        Next
        Return tr
    End Function

    ''' <summary>INSERT INTO t VALUES (...) sin lista: SQLite quiere una lista cuando no van
    ''' todas las columnas, y la IDENTITY no va. Las fechas literales de los VALUES se pasan a la
    ''' forma canónica según la columna que llenan.</summary>
    Private Sub ArreglarInsert(t As List(Of Token), esquema As Esquema, fechas As HashSet(Of String))
        If t.Count < 4 Then Return
        Dim tabla = t(2).Texto
        Dim k = 3
        Dim columnas As List(Of String) = Nothing
        If t(k).Es("(") Then
            Dim f = Cierre(t, k)
            columnas = New List(Of String)
            For i = k + 1 To f - 1
                If t(i).Tipo = TipoToken.Palabra Then columnas.Add(t(i).Texto)
            Next
            k = f + 1
        ElseIf esquema.Columnas.TryGetValue(tabla, columnas) AndAlso t(k).Es("VALUES") Then
            Dim lista As New List(Of Token) From {New Token(TipoToken.Simbolo, "(")}
            For Each c In columnas
                If lista.Count > 1 Then lista.Add(New Token(TipoToken.Simbolo, ","))
                lista.Add(New Token(TipoToken.Palabra, c))
            Next
            lista.Add(New Token(TipoToken.Simbolo, ")"))
            t.InsertRange(k, lista)
            k += lista.Count
        End If
        If columnas Is Nothing OrElse k >= t.Count OrElse Not t(k).Es("VALUES") Then Return
        k += 1
        While k < t.Count AndAlso t(k).Es("(")
            Dim f = Cierre(t, k)
            Dim valores = DividirComas(t, k + 1, f)
            For v = 0 To Math.Min(valores.Count, columnas.Count) - 1
                If valores(v)(1) - valores(v)(0) = 1 AndAlso esquema.EsFecha(columnas(v)) Then AFecha(t(valores(v)(0)), fechas)
            Next
            k = f + 1
            If k < t.Count AndAlso t(k).Es(",") Then k += 1 Else Exit While
        End While
    End Sub

    ''' <summary>Columna de fecha comparada con un literal o un parámetro (col = 'x', 'x' &lt; col,
    ''' col BETWEEN 'a' AND 'b', y SET col = 'x' de un UPDATE).</summary>
    Private Sub MarcarFechas(t As List(Of Token), esquema As Esquema, fechas As HashSet(Of String))
        For i = 1 To t.Count - 2
            If t(i).Tipo = TipoToken.Simbolo AndAlso Comparaciones.Contains(t(i).Texto) Then
                If t(i - 1).Tipo = TipoToken.Palabra AndAlso esquema.EsFecha(t(i - 1).Texto) Then AFecha(t(i + 1), fechas)
                If t(i + 1).Tipo = TipoToken.Palabra AndAlso esquema.EsFecha(t(i + 1).Texto) Then AFecha(t(i - 1), fechas)
            ElseIf t(i).Es("BETWEEN") AndAlso t(i - 1).Tipo = TipoToken.Palabra AndAlso esquema.EsFecha(t(i - 1).Texto) Then
                AFecha(t(i + 1), fechas)
                If i + 3 < t.Count AndAlso t(i + 2).Es("AND") Then AFecha(t(i + 3), fechas)
            End If
        Next
    End Sub

    Private Sub AFecha(t As Token, fechas As HashSet(Of String))
        Dim d As Date
        If t.Tipo = TipoToken.Cadena AndAlso LeerFecha(t.Texto, d) Then t.Texto = Canonica(d)
        If t.Tipo = TipoToken.Parametro Then fechas.Add(t.Texto.ToLowerInvariant)
    End Sub

    ''' <summary>Funciones de T-SQL que SQLite no tiene. MONTH y LEN dan un CAST a INTEGER para
    ''' que, como en SQL Server, MONTH(f) = '03' compare como número.</summary>
    Private Function Reescribir(t As List(Of Token), desde As Integer, hasta As Integer) As List(Of Token)
        Dim res As New List(Of Token)
        Dim i = desde
        While i < hasta
            Dim x = t(i)
            Dim nombre = If(x.Tipo = TipoToken.Palabra AndAlso Not x.Corchetes, x.Texto.ToUpperInvariant, "")
            If i + 1 < hasta AndAlso t(i + 1).Es("(") AndAlso {"MONTH", "YEAR", "DAY", "LEFT", "LEN"}.Contains(nombre) Then
                Dim f = Cierre(t, i + 1)
                Dim dentro = Reescribir(t, i + 2, f)
                Select Case nombre
                    Case "LEFT"
                        ' LEFT(x, n) es substr(x, 1, n)
                        Dim coma = DividirComas(dentro, 0, dentro.Count)
                        res.AddRange(Tokenizar("substr("))
                        res.AddRange(Tramo(dentro, coma(0)))
                        res.AddRange(Tokenizar(", 1,"))
                        If coma.Count > 1 Then res.AddRange(Tramo(dentro, coma(1)))
                        res.AddRange(Tokenizar(")"))
                    Case "LEN"
                        res.AddRange(Tokenizar("CAST(length(rtrim("))
                        res.AddRange(dentro)
                        res.AddRange(Tokenizar(")) AS INTEGER)"))
                    Case Else
                        Dim formato = If(nombre = "MONTH", "'%m'", If(nombre = "YEAR", "'%Y'", "'%d'"))
                        res.AddRange(Tokenizar("CAST(strftime(" & formato & ","))
                        res.AddRange(dentro)
                        res.AddRange(Tokenizar(") AS INTEGER)"))
                End Select
                i = f + 1
            Else
                res.Add(x)
                i += 1
            End If
        End While
        Return res
    End Function

    ''' <summary>CREATE TABLE: los tipos declarados se quedan (de ellos salen los tipos de las
    ''' columnas del resultado); IDENTITY pasa a INTEGER PRIMARY KEY AUTOINCREMENT y las columnas
    ''' de texto comparan con SQLCI, sin mayúsculas y sin espacios finales, como SQL Server.</summary>
    Public Function TraducirCreateTable(t As List(Of Token)) As String
        Dim k = t.FindIndex(Function(x) x.Es("("))
        Dim f = Cierre(t, k)
        Dim defs As New List(Of String)
        For Each rango In DividirComas(t, k + 1, f)
            Dim d = Tramo(t, rango).FindAll(Function(x) Not x.Es("CLUSTERED") AndAlso Not x.Es("NONCLUSTERED"))
            Dim restricción = {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK"}.Any(Function(p) d(0).Es(p))
            If Not restricción AndAlso d.Count > 1 Then
                Dim finTipo = 2
                If d.Count > 2 AndAlso d(2).Es("(") Then finTipo = Cierre(d, 2) + 1
                Dim id = d.FindIndex(Function(x) x.Es("IDENTITY"))
                If id >= 0 Then
                    If id + 1 < d.Count AndAlso d(id + 1).Es("(") Then d.RemoveRange(id, Cierre(d, id + 1) - id + 1) Else d.RemoveAt(id)
                    d = d.FindAll(Function(x) Not x.Es("PRIMARY") AndAlso Not x.Es("KEY"))
                    d.RemoveRange(1, finTipo - 1)
                    d.InsertRange(1, Tokenizar("INTEGER"))
                    d.AddRange(Tokenizar("PRIMARY KEY AUTOINCREMENT"))
                ElseIf TiposTexto.Contains(d(1).Texto.ToLowerInvariant) Then
                    d.InsertRange(finTipo, Tokenizar("COLLATE SQLCI"))
                End If
            End If
            defs.Add(Emitir(d))
        Next
        Return Emitir(t.GetRange(0, k)) & " (" & String.Join(", ", defs) & ")"
    End Function

    ' ---------------------------------------------------------------- tipos

    ''' <summary>Columnas (nombre, expresión) de la lista del primer SELECT de t.</summary>
    Public Function ColumnasSelect(t As List(Of Token)) As List(Of KeyValuePair(Of String, List(Of Token)))
        Dim res As New List(Of KeyValuePair(Of String, List(Of Token)))
        Dim k = t.FindIndex(Function(x) x.Es("SELECT")) + 1
        If k = 0 Then Return res
        If k < t.Count AndAlso t(k).Es("DISTINCT") Then k += 1
        Dim fin = k
        Dim nivel = 0
        While fin < t.Count
            If t(fin).Es("(") Then nivel += 1
            If t(fin).Es(")") Then nivel -= 1
            If nivel = 0 AndAlso (t(fin).Es("FROM") OrElse t(fin).Es("UNION") OrElse t(fin).Es("WHERE")) Then Exit While
            fin += 1
        End While
        For Each rango In DividirComas(t, k, fin)
            Dim e = Tramo(t, rango)
            Dim n = e.Count
            Dim nombre = ""
            If n >= 3 AndAlso e(n - 2).Es("AS") Then
                nombre = e(n - 1).Texto
                e = e.GetRange(0, n - 2)
            ElseIf n >= 2 AndAlso e(n - 1).Tipo = TipoToken.Palabra AndAlso Not e(n - 1).Es("END") AndAlso
                    (e(n - 2).Tipo <> TipoToken.Simbolo OrElse e(n - 2).Es(")")) Then
                nombre = e(n - 1).Texto
                e = e.GetRange(0, n - 1)
            ElseIf e(n - 1).Tipo = TipoToken.Palabra Then
                nombre = e(n - 1).Texto
            End If
            res.Add(New KeyValuePair(Of String, List(Of Token))(nombre, e))
        Next
        Return res
    End Function

    ''' <summary>Tipo de una expresión: el de la columna de que sale (también dentro de SUM, MAX,
    ''' MIN y de un CASE, por su primer THEN); "" si no se sabe.</summary>
    Public Function InferirTipo(e As List(Of Token), esquema As Esquema) As String
        If e.Count = 0 Then Return ""
        Dim x = e(0)
        If x.Es("CASE") Then
            Dim k = e.FindIndex(Function(y) y.Es("THEN"))
            If k < 0 Then Return ""
            Dim f = e.FindIndex(k + 1, Function(y) y.Es("WHEN") OrElse y.Es("ELSE") OrElse y.Es("END"))
            Return InferirTipo(e.GetRange(k + 1, If(f < 0, e.Count, f) - k - 1), esquema)
        End If
        If x.Es("(") AndAlso Cierre(e, 0) = e.Count - 1 Then Return InferirTipo(e.GetRange(1, e.Count - 2), esquema)
        If x.Tipo = TipoToken.Palabra AndAlso e.Count > 1 AndAlso e(1).Es("(") Then
            Dim f = Cierre(e, 1)
            Dim dentro = e.GetRange(2, f - 2)
            Select Case x.Texto.ToUpperInvariant
                Case "COUNT", "MONTH", "YEAR", "DAY", "LEN" : Return "int"
                Case "SUM", "MAX", "MIN", "AVG", "ABS", "ROUND", "ISNULL", "COALESCE", "IFNULL"
                    Return InferirTipo(Tramo(dentro, DividirComas(dentro, 0, dentro.Count)(0)), esquema)
                Case "CAST"
                    Dim a = dentro.FindLastIndex(Function(y) y.Es("AS"))
                    Return If(a < 0, "", Emitir(dentro.GetRange(a + 1, dentro.Count - a - 1)))
                Case "SUBSTR", "SUBSTRING", "LEFT", "RIGHT", "UPPER", "LOWER", "LTRIM", "RTRIM" : Return "varchar"
            End Select
            Return ""
        End If
        If e.Count = 1 Then
            Select Case x.Tipo
                Case TipoToken.Cadena : Return "varchar(" & Math.Max(1, x.Texto.Length) & ")"
                Case TipoToken.Numero
                    Dim punto = x.Texto.IndexOf("."c)
                    Return If(punto < 0, "int", "decimal(18," & (x.Texto.Length - punto - 1) & ")")
                Case TipoToken.Palabra : Return esquema.Tipo(x.Texto)
            End Select
        End If
        If e.Count = 3 AndAlso e(1).Es(".") Then Return esquema.Tipo(e(2).Texto)
        ' Aritmética: el tipo de la primera columna numérica que aparece.
        For Each y In e
            If y.Tipo = TipoToken.Palabra Then
                Dim tipo = esquema.Tipo(y.Texto).ToLowerInvariant
                If {"dec", "num", "money", "int", "float", "real"}.Any(Function(p) tipo.StartsWith(p)) Then Return tipo
            End If
        Next
        Return ""
    End Function

    ' ---------------------------------------------------------------- fechas

    ''' <summary>Forma en que se guarda una fecha: ordena y compara como texto.</summary>
    Public Function Canonica(d As Date) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly FormatosFecha As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss",
        "yyyy-MM-ddTHH:mm:ss.fff", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm", "dd/MM/yyyy", "d/M/yyyy",
        "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss", "dd/MM/yyyy HH:mm"}
    Private ReadOnly CulturaFechas As New CultureInfo("es-MX")

    ''' <summary>Literal de fecha como lo toma un SQL Server en español: '20080301', ISO, o la
    ''' fecha corta día/mes/año que da CStr(fecha), con o sin hora.</summary>
    Public Function LeerFecha(texto As String, ByRef fecha As Date) As Boolean
        texto = texto.Trim
        If DateTime.TryParseExact(texto, FormatosFecha, CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then Return True
        Return texto.Length >= 6 AndAlso DateTime.TryParse(texto, CulturaFechas, DateTimeStyles.None, fecha)
    End Function

End Module
