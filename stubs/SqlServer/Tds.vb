' Sustituto de SQL Server (stand-in): el protocolo TDS 7.4 con que habla System.Data.SqlClient.
' Atiende una conexión: PRELOGIN (sin cifrado), LOGIN7, lotes de SQL y llamadas RPC a
' sp_executesql (comandos con parámetros). Contesta con COLMETADATA, ROW y DONE, o con ERROR y
' DONE con el bit de error para que el cliente lance SqlException.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>Columna de un resultado con su tipo TDS: NVARCHAR, INTN, DECIMALN, DATETIMEN, BITN o
''' FLTN, según el tipo declarado en SQL.</summary>
Public Class Columna
    Public Const NVARCHAR As Byte = &HE7, INTN As Byte = &H26, DECIMALN As Byte = &H6A, DATETIMEN As Byte = &H6F, BITN As Byte = &H68, FLTN As Byte = &H6D
    Public Nombre As String
    Public Tipo As Byte = NVARCHAR
    Public Largo As Byte = 4
    Public Precision As Byte = 18
    Public Escala As Byte = 0

    Public Shared Function DeTipo(nombre As String, tipoDeclarado As String) As Columna
        Dim c As New Columna With {.Nombre = nombre}
        Dim t = tipoDeclarado.ToLowerInvariant.Trim
        Dim base = t.Split("("c)(0).Trim
        Dim numeros = t.Split({"("c, ","c, ")"c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(x) x.Trim).
            Where(Function(x) x.Length > 0 AndAlso Char.IsDigit(x(0))).Select(Function(x) CInt(x)).ToArray
        Select Case base
            Case "int", "integer" : c.Tipo = INTN
            Case "smallint" : c.Tipo = INTN : c.Largo = 2
            Case "tinyint" : c.Tipo = INTN : c.Largo = 1
            Case "bigint" : c.Tipo = INTN : c.Largo = 8
            Case "decimal", "numeric", "dec"
                c.Tipo = DECIMALN
                If numeros.Length > 0 Then c.Precision = CByte(numeros(0))
                If numeros.Length > 1 Then c.Escala = CByte(numeros(1))
            Case "money" : c.Tipo = DECIMALN : c.Precision = 19 : c.Escala = 4
            Case "smallmoney" : c.Tipo = DECIMALN : c.Precision = 10 : c.Escala = 4
            ' Date, smalldatetime and datetime2 columns all go out as the 8-byte datetime type in
            ' this stub, so clients read them as datetime. SQL Server sends date and datetime2
            ' columns with their own TDS types.
            Case "datetime", "smalldatetime", "date", "datetime2" : c.Tipo = DATETIMEN
            Case "bit" : c.Tipo = BITN
            ' Real columns also go out as 8-byte floats here, so clients read them as Double. SQL
            ' Server sends real as a 4-byte value, which SqlClient reads as Single.
            Case "float", "real", "double" : c.Tipo = FLTN
        End Select
        Return c
    End Function

    ''' <summary>Valor leído de SQLite al tipo .NET de la columna.</summary>
    Public Function Convertir(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Dim inv = CultureInfo.InvariantCulture
        Select Case Tipo
            Case INTN
                Dim n = If(TypeOf v Is String, CLng(Decimal.Parse(CStr(v), NumberStyles.Float, inv)), Convert.ToInt64(v, inv))
                Return If(Largo = 1, CObj(CByte(n)), If(Largo = 2, CObj(CShort(n)), If(Largo = 4, CObj(CInt(n)), CObj(n))))
            Case DECIMALN
                Dim d = If(TypeOf v Is String, Decimal.Parse(CStr(v), NumberStyles.Float, inv), Convert.ToDecimal(v, inv))
                Return Math.Round(d, Escala, MidpointRounding.AwayFromZero)
            Case DATETIMEN
                If TypeOf v Is Date Then Return v
                Dim f As Date
                If LeerFecha(Convert.ToString(v, inv), f) Then Return f
                Throw New ErrorSql(241, "Conversion failed when converting date and/or time from character string.")
            Case BITN
                If TypeOf v Is String Then Return CStr(v) = "1" OrElse String.Equals(CStr(v), "true", StringComparison.OrdinalIgnoreCase)
                Return Convert.ToInt64(v, inv) <> 0
            Case FLTN
                Return Convert.ToDouble(v, inv)
            Case Else
                If TypeOf v Is Date Then Return Canonica(CDate(v))
                If TypeOf v Is Double Then Return CDbl(v).ToString("R", inv)
                If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
                Return Convert.ToString(v, inv)
        End Select
    End Function

    Public ReadOnly Property LargoDecimal As Byte
        Get
            Return CByte(If(Precision <= 9, 5, If(Precision <= 19, 9, If(Precision <= 28, 13, 17))))
        End Get
    End Property
End Class

''' <summary>Fichas (tokens) de una respuesta TDS, en little-endian.</summary>
Public Class Respuesta
    Public ReadOnly Datos As New MemoryStream
    Private ReadOnly w As New BinaryWriter(Datos, Encoding.Unicode)
    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x409, sin mayúsculas, página de códigos 1252.
    Public Shared ReadOnly Intercalacion As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Sub BVarchar(s As String)
        w.Write(CByte(s.Length))
        w.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub CambioEntorno(tipo As Byte, nuevo As String, anterior As String)
        w.Write(CByte(&HE3))
        w.Write(CUShort(3 + 2 * nuevo.Length + 2 * anterior.Length))
        w.Write(tipo)
        BVarchar(nuevo)
        BVarchar(anterior)
    End Sub

    Public Sub CambioIntercalacion()
        w.Write(CByte(&HE3))
        w.Write(CUShort(8))
        w.Write(CByte(7))
        w.Write(CByte(5))
        w.Write(Intercalacion)
        w.Write(CByte(0))
    End Sub

    Public Sub AceptaIngreso()
        Dim programa = "Microsoft SQL Server"
        w.Write(CByte(&HAD))
        w.Write(CUShort(1 + 4 + 1 + 2 * programa.Length + 4))
        w.Write(CByte(1))
        w.Write(New Byte() {&H74, 0, 0, 4})
        BVarchar(programa)
        w.Write(New Byte() {11, 0, &HB, &HB8})
    End Sub

    Public Sub Terminado(ficha As Byte, estado As Integer, comando As Integer, cuenta As Long)
        w.Write(ficha)
        w.Write(CUShort(estado))
        w.Write(CUShort(comando))
        w.Write(cuenta)
    End Sub

    Public Sub EstadoDevuelto(valor As Integer)
        w.Write(CByte(&H79))
        w.Write(valor)
    End Sub

    Public Sub ErrorTds(numero As Integer, mensaje As String, clase As Byte)
        Dim servidor = "SqlServer"
        w.Write(CByte(&HAA))
        w.Write(CUShort(4 + 1 + 1 + 2 + 2 * mensaje.Length + 1 + 2 * servidor.Length + 1 + 4))
        w.Write(numero)
        w.Write(CByte(1))
        w.Write(clase)
        w.Write(CUShort(mensaje.Length))
        w.Write(Encoding.Unicode.GetBytes(mensaje))
        BVarchar(servidor)
        BVarchar("")
        w.Write(1)
    End Sub

    Public Sub Metadatos(columnas As List(Of Columna))
        w.Write(CByte(&H81))
        w.Write(CUShort(columnas.Count))
        For Each c In columnas
            w.Write(0UI)
            w.Write(CUShort(&H9))
            w.Write(c.Tipo)
            Select Case c.Tipo
                Case Columna.NVARCHAR
                    w.Write(CUShort(8000))
                    w.Write(Intercalacion)
                Case Columna.INTN : w.Write(c.Largo)
                Case Columna.DECIMALN
                    w.Write(c.LargoDecimal)
                    w.Write(c.Precision)
                    w.Write(c.Escala)
                Case Columna.BITN : w.Write(CByte(1))
                Case Else : w.Write(CByte(8))
            End Select
            BVarchar(c.Nombre)
        Next
    End Sub

    Public Sub Fila(columnas As List(Of Columna), valores As Object())
        w.Write(CByte(&HD1))
        For i = 0 To columnas.Count - 1
            Dim c = columnas(i)
            Dim v = valores(i)
            Dim nulo = TypeOf v Is DBNull
            If nulo AndAlso c.Tipo <> Columna.NVARCHAR Then
                w.Write(CByte(0))
                Continue For
            End If
            Select Case c.Tipo
                Case Columna.NVARCHAR
                    If nulo Then
                        w.Write(&HFFFFUS)
                    Else
                        Dim b = Encoding.Unicode.GetBytes(CStr(v))
                        ' An NVARCHAR value longer than 8000 bytes (4000 UTF-16 characters) is cut
                        ' off without any error in this stub. SQL Server sends nvarchar(max)
                        ' values whole.
                        Dim n = Math.Min(b.Length, 8000)
                        w.Write(CUShort(n))
                        w.Write(b, 0, n)
                    End If
                Case Columna.INTN
                    w.Write(c.Largo)
                    Select Case c.Largo
                        Case 1 : w.Write(CByte(v))
                        Case 2 : w.Write(CShort(v))
                        Case 4 : w.Write(CInt(v))
                        Case Else : w.Write(CLng(v))
                    End Select
                Case Columna.DECIMALN
                    Dim d = CDec(v)
                    Dim escalado = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, c.Escala)))
                    Dim bits = Decimal.GetBits(escalado)
                    w.Write(c.LargoDecimal)
                    w.Write(CByte(If(d < 0, 0, 1)))
                    For k = 0 To (c.LargoDecimal - 1) \ 4 - 1
                        w.Write(If(k < 3, bits(k), 0))
                    Next
                Case Columna.DATETIMEN
                    Dim f = CDate(v)
                    Dim dias = (f.Date - New Date(1900, 1, 1)).Days
                    Dim tics = CLng(Math.Round(f.TimeOfDay.TotalMilliseconds * 0.3))
                    If tics >= 25920000 Then dias += 1 : tics = 0
                    w.Write(CByte(8))
                    w.Write(dias)
                    w.Write(CUInt(tics))
                Case Columna.BITN
                    w.Write(CByte(1))
                    w.Write(CByte(If(CBool(v), 1, 0)))
                Case Columna.FLTN
                    w.Write(CByte(8))
                    w.Write(CDbl(v))
            End Select
        Next
    End Sub
End Class

''' <summary>Lee los campos de un mensaje del cliente.</summary>
Public Class Lector
    Private ReadOnly d As Byte()
    Public Posicion As Integer

    Public Sub New(datos As Byte(), posicion As Integer)
        d = datos
        Me.Posicion = posicion
    End Sub

    Public ReadOnly Property Quedan As Integer
        Get
            Return d.Length - Posicion
        End Get
    End Property

    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(d, Posicion, b, 0, n)
        Posicion += n
        Return b
    End Function

    Public Function Byte1() As Byte
        Posicion += 1
        Return d(Posicion - 1)
    End Function

    Public Function UShort2() As Integer
        Posicion += 2
        Return BitConverter.ToUInt16(d, Posicion - 2)
    End Function

    Public Function Int4() As Integer
        Posicion += 4
        Return BitConverter.ToInt32(d, Posicion - 4)
    End Function

    Public Function Texto(caracteres As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(2 * caracteres))
    End Function

    ''' <summary>TYPE_INFO y valor de un parámetro RPC, como objeto .NET (DBNull si es nulo).</summary>
    Public Function Valor() As Object
        Dim tipo = Byte1()
        Select Case tipo
            Case &H26, &H68, &H6D, &H6E, &H6F, &H28
                If tipo <> &H28 Then Byte1()
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim b = Bytes(n)
                Return Fijo(tipo, b)
            Case &H6A, &H6C
                Byte1()
                Byte1()
                Dim escala = Byte1()
                Dim n = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim positivo = Byte1() = 1
                Dim b(15) As Byte
                Array.Copy(Bytes(n - 1), b, n - 1)
                Return New Decimal(BitConverter.ToInt32(b, 0), BitConverter.ToInt32(b, 4), BitConverter.ToInt32(b, 8), Not positivo, escala)
            Case &HE7, &HEF, &HA7, &HAF
                Dim maximo = UShort2()
                Bytes(5)
                Dim unicode = tipo = &HE7 OrElse tipo = &HEF
                If maximo = &HFFFF Then
                    ' PLP: largo total y luego trozos hasta uno de largo 0.
                    Dim total = BitConverter.ToUInt64(Bytes(8), 0)
                    If total = ULong.MaxValue Then Return DBNull.Value
                    Dim ms As New MemoryStream
                    Do
                        Dim trozo = Int4()
                        If trozo = 0 Then Exit Do
                        ms.Write(Bytes(trozo), 0, trozo)
                    Loop
                    Return Decodificar(ms.ToArray, unicode)
                End If
                Dim largo = UShort2()
                If largo = &HFFFF Then Return DBNull.Value
                Return Decodificar(Bytes(largo), unicode)
            Case &H63, &H23
                Int4()
                Bytes(5)
                Dim largo = Int4()
                If largo < 0 Then Return DBNull.Value
                Return Decodificar(Bytes(largo), tipo = &H63)
            Case &H30, &H32 : Return Fijo(tipo, Bytes(1))
            Case &H34 : Return Fijo(tipo, Bytes(2))
            Case &H38, &H3B, &H3A, &H7A : Return Fijo(tipo, Bytes(4))
            Case &H7F, &H3E, &H3D, &H3C : Return Fijo(tipo, Bytes(8))
            Case &H1F : Return DBNull.Value
        End Select
        ' A parameter type not listed above, such as binary or uniqueidentifier, ends in error
        ' 8016 in this stub. SQL Server accepts these types.
        Throw New ErrorSql(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & tipo.ToString("X2") & " is not supported.")
    End Function

    Private Shared Function Decodificar(b As Byte(), unicode As Boolean) As String
        If unicode Then Return Encoding.Unicode.GetString(b)
        Return Encoding.GetEncoding(1252).GetString(b)
    End Function

    Private Shared Function Fijo(tipo As Byte, b As Byte()) As Object
        Select Case tipo
            Case &H32, &H68 : Return b(0) <> 0
            Case &H6D, &H3B, &H3E : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E, &H3C, &H7A
                If b.Length = 4 Then Return BitConverter.ToInt32(b, 0) / 10000D
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H6F, &H3D, &H3A
                If b.Length = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
            Case &H28 : Return New Date(1, 1, 1).AddDays(b(0) Or (b(1) << 8) Or (b(2) << 16))
        End Select
        Select Case b.Length
            Case 1 : Return CLng(b(0))
            Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
            Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
            Case Else : Return BitConverter.ToInt64(b, 0)
        End Select
    End Function
End Class

''' <summary>Una conexión de cliente; corre en su propio hilo.</summary>
Public Class ConexionTds
    Private ReadOnly cliente As TcpClient
    Private ReadOnly red As NetworkStream
    Private ReadOnly sesion As New Sesion
    Private tamPaquete As Integer = 4096

    Public Sub New(cliente As TcpClient)
        Me.cliente = cliente
        red = cliente.GetStream
    End Sub

    Public Sub Atender()
        Try
            Do
                Dim tipo As Byte
                Dim datos = LeerMensaje(tipo)
                If datos Is Nothing Then Exit Do
                Select Case tipo
                    Case &H12 : Prelogin()
                    Case &H10 : If Not Ingresar(datos) Then Exit Do
                    Case &H1 : Lote(datos)
                    Case &H3 : Rpc(datos)
                    Case &H6
                        Dim r As New Respuesta
                        r.Terminado(&HFD, &H20, 0, 0)
                        Enviar(r)
                    Case Else : Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Finally
            QuitarSesion(sesion)
            sesion.Cerrar()
            cliente.Close()
        End Try
    End Sub

    Private Function LeerExacto(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim leidos = 0
        While leidos < n
            Dim k = red.Read(b, leidos, n - leidos)
            If k = 0 Then Return Nothing
            leidos += k
        End While
        Return b
    End Function

    ''' <summary>Junta los paquetes de un mensaje hasta el que trae el fin de mensaje.</summary>
    Private Function LeerMensaje(ByRef tipo As Byte) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim cabecera = LeerExacto(8)
            If cabecera Is Nothing Then Return Nothing
            tipo = cabecera(0)
            Dim largo = (CInt(cabecera(2)) << 8) Or cabecera(3)
            Dim cuerpo = LeerExacto(largo - 8)
            If cuerpo Is Nothing Then Return Nothing
            ms.Write(cuerpo, 0, cuerpo.Length)
            If (cabecera(1) And 1) = 1 Then Return ms.ToArray
        Loop
    End Function

    Private Sub Enviar(r As Respuesta)
        Dim datos = r.Datos.ToArray
        Dim cabida = tamPaquete - 8
        Dim numero = 1
        Dim i = 0
        Do
            Dim n = Math.Min(cabida, datos.Length - i)
            Dim ultimo = i + n >= datos.Length
            Dim paquete(n + 7) As Byte
            paquete(0) = 4
            paquete(1) = CByte(If(ultimo, 1, 0))
            paquete(2) = CByte((n + 8) >> 8)
            paquete(3) = CByte((n + 8) And &HFF)
            paquete(4) = CByte((sesion.Spid >> 8) And &HFF)
            paquete(5) = CByte(sesion.Spid And &HFF)
            paquete(6) = CByte(numero And &HFF)
            Array.Copy(datos, i, paquete, 8, n)
            red.Write(paquete, 0, paquete.Length)
            i += n
            numero += 1
            If ultimo Then Exit Do
        Loop
        red.Flush()
    End Sub

    ''' <summary>Versión, cifrado no disponible (0x02), sin instancia, sin MARS.</summary>
    Private Sub Prelogin()
        ' The encryption option is answered with 2 (not supported), so the login and everything
        ' after it travel as plain TDS. SQL Server can offer encryption at this step.
        Dim opciones = {New Byte() {0, 11, 0, &HB, &HB8, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {4, 0}}
        Dim r As New Respuesta
        Dim desplazamiento = opciones.Length * 5 + 1
        For Each o In opciones
            r.Datos.WriteByte(o(0))
            r.Datos.WriteByte(CByte(desplazamiento >> 8))
            r.Datos.WriteByte(CByte(desplazamiento And &HFF))
            r.Datos.WriteByte(0)
            r.Datos.WriteByte(CByte(o.Length - 1))
            desplazamiento += o.Length - 1
        Next
        r.Datos.WriteByte(&HFF)
        For Each o In opciones
            r.Datos.Write(o, 1, o.Length - 1)
        Next
        Enviar(r)
    End Sub

    Private Function Ingresar(datos As Byte()) As Boolean
        Dim campo = Function(posicion As Integer) As String
                        Dim desde = BitConverter.ToUInt16(datos, posicion)
                        Dim largo = BitConverter.ToUInt16(datos, posicion + 2)
                        Return Encoding.Unicode.GetString(datos, desde, 2 * largo)
                    End Function
        Dim pedido = BitConverter.ToInt32(datos, 8)
        Dim r As New Respuesta
        ' The password in the LOGIN7 record is never read, so any user name gets in as long as the
        ' database opens. SQL Server checks the credentials and refuses bad ones with error 18456.
        sesion.Equipo = campo(36)
        sesion.Usuario = campo(40)
        sesion.Aplicacion = campo(48)
        Dim base = campo(68)
        If base = "" Then base = "master"
        Try
            sesion.CambiarBase(base)
        Catch ex As ErrorSql
            r.ErrorTds(4060, "Cannot open database """ & base & """ requested by the login. The login failed.", 11)
            r.ErrorTds(18456, "Login failed for user '" & sesion.Usuario & "'.", 14)
            r.Terminado(&HFD, 2, 0, 0)
            Enviar(r)
            Return False
        End Try
        AgregarSesion(sesion)
        If pedido >= 512 AndAlso pedido <= 32767 Then tamPaquete = pedido
        r.CambioEntorno(1, sesion.Base, "master")
        r.CambioIntercalacion()
        r.AceptaIngreso()
        r.CambioEntorno(4, tamPaquete.ToString, "4096")
        r.Terminado(&HFD, 0, 0, 0)
        Enviar(r)
        Return True
    End Function

    ''' <summary>Lote de SQL: ALL_HEADERS (sus primeros cuatro bytes dicen su largo) y el texto en
    ''' UTF-16.</summary>
    Private Sub Lote(datos As Byte())
        Dim cabeceras = BitConverter.ToInt32(datos, 0)
        Dim texto = Encoding.Unicode.GetString(datos, cabeceras, datos.Length - cabeceras)
        Responder(texto, New Dictionary(Of String, Object), False)
    End Sub

    ''' <summary>RPC: sólo sp_executesql (id 10): la sentencia, las declaraciones y los
    ''' parámetros con su valor.</summary>
    Private Sub Rpc(datos As Byte())
        Dim l As New Lector(datos, BitConverter.ToInt32(datos, 0))
        Dim largoNombre = l.UShort2()
        Dim nombre = If(largoNombre = &HFFFF, "#" & l.UShort2(), l.Texto(largoNombre))
        l.UShort2()
        Dim valores As New List(Of KeyValuePair(Of String, Object))
        Try
            While l.Quedan > 0
                Dim nombreParametro = l.Texto(l.Byte1())
                ' The parameter status byte is skipped, so OUTPUT parameters never get a value
                ' back. SQL Server returns them in RETURNVALUE tokens.
                l.Byte1()
                valores.Add(New KeyValuePair(Of String, Object)(nombreParametro.ToLowerInvariant, l.Valor()))
            End While
        Catch ex As ErrorSql
            Dim r As New Respuesta
            r.ErrorTds(ex.Numero, ex.Message, 16)
            r.Terminado(&HFE, 2, 0, 0)
            Enviar(r)
            Return
        End Try
        ' Only sp_executesql runs. Any other RPC, including SQL Server's own procedures called by
        ' id, gets error 2812 here instead of running.
        If nombre <> "#10" AndAlso Not String.Equals(nombre, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim r As New Respuesta
            r.ErrorTds(2812, "Could not find stored procedure '" & nombre & "'.", 16)
            r.Terminado(&HFE, 2, 0, 0)
            Enviar(r)
            Return
        End If
        Dim parametros As New Dictionary(Of String, Object)
        For i = 2 To valores.Count - 1
            parametros(valores(i).Key) = valores(i).Value
        Next
        Responder(CStr(valores(0).Value), parametros, True)
    End Sub

    Private Sub Responder(texto As String, parametros As Dictionary(Of String, Object), esRpc As Boolean)
        Dim resultados As New List(Of Resultado)
        Dim fallo As ErrorSql = Nothing
        Dim baseAnterior = sesion.Base
        Try
            EjecutarLote(sesion, texto, parametros, resultados)
        Catch ex As ErrorSql
            fallo = ex
        End Try
        Dim r As New Respuesta
        Dim ficha As Byte = If(esRpc, &HFF, &HFD)
        For Each res In resultados
            If res.NuevaBase IsNot Nothing Then
                r.CambioEntorno(1, res.NuevaBase, baseAnterior)
                baseAnterior = res.NuevaBase
            End If
            If res.Columnas IsNot Nothing Then
                r.Metadatos(res.Columnas)
                For Each fila In res.Filas
                    r.Fila(res.Columnas, fila)
                Next
            End If
            r.Terminado(ficha, If(res.Cuenta >= 0, &H11, &H1), res.Comando, Math.Max(res.Cuenta, 0))
        Next
        If fallo IsNot Nothing Then r.ErrorTds(fallo.Numero, fallo.Message, 16)
        If esRpc Then
            r.EstadoDevuelto(If(fallo Is Nothing, 0, -6))
            r.Terminado(&HFE, If(fallo Is Nothing, 0, 2), 0, 0)
        Else
            r.Terminado(&HFD, If(fallo Is Nothing, 0, 2), 0, 0)
        End If
        Enviar(r)
    End Sub
End Class
