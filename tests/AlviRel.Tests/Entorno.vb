Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' Entorno de las pruebas: una carpeta de trabajo /t (como la unidad del sistema), el sustituto de
''' SQL Server sobre una carpeta de datos nueva hecha con los scripts de db/, las variables globales
''' que fija el arranque, y las respuestas a los mensajes que el programa muestra.
''' </summary>
<SetUpFixture>
Public Class Entorno

    ' Se pueden cambiar con variables de ambiente para correr varias pruebas a la vez en la máquina.
    Public Shared Raiz As String = If(Environment.GetEnvironmentVariable("ALVIREL_RAIZ"), Path.GetFullPath(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", "..", "..")))
    Public Shared Unidad As String = If(Environment.GetEnvironmentVariable("ALVIREL_UNIDAD"), "/t")
    Public Shared Puerto As String = If(Environment.GetEnvironmentVariable("ALVIREL_PUERTO"), Configuration.ConfigurationManager.AppSettings("Puerto"))
    Public Shared CarpetaDatos As String = Unidad & "/AlturaBD/Cba"
    Private Shared Servidor As Process

    <OneTimeSetUp>
    Public Sub Preparar()
        ' La unidad que el programa toma de CurDir() (sus dos primeros caracteres) es Unidad, una carpeta
        ' nueva en la raíz: sus carpetas quedan bajo ella.
        If Directory.Exists(Unidad) Then Directory.Delete(Unidad, True)
        Directory.CreateDirectory(Unidad)
        ChDir(Unidad)
        Environment.SetEnvironmentVariable("programfiles", Unidad & "/ProgramFiles")
    End Sub

    <OneTimeTearDown>
    Public Sub Terminar()
        Detener()
    End Sub

    ''' <summary>
    ''' Levanta el sustituto de SQL Server sobre una carpeta de datos nueva y fija las variables
    ''' globales como lo hace el arranque del programa.
    ''' </summary>
    Public Shared Sub Iniciar()
        Respuestas.Limpiar()
        Detener()
        ' El cierre anual y el IVA a favor dejan el directorio de trabajo en la carpeta de datos.
        ChDir(Unidad)
        If Directory.Exists(CarpetaDatos) Then Directory.Delete(CarpetaDatos, True)
        Directory.CreateDirectory(CarpetaDatos)
        Dim args As String = "--data " & CarpetaDatos & " --port " & Puerto
        For Each strScript As String In New String() {"Cba", "Cnt", "Ope", "SEG"}
            args &= " --script " & Path.Combine(Raiz, "db", strScript & ".sql")
        Next
        Dim psi As New ProcessStartInfo("mono", Path.Combine(Raiz, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe") & " " & args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Servidor = Process.Start(psi)
        Servidor.BeginOutputReadLine()
        Dim limite As Date = Now.AddSeconds(30)
        Do
            Try
                Using cli As New TcpClient("127.0.0.1", CInt(Puerto))
                End Using
                Exit Do
            Catch ex As SocketException
                If Servidor.HasExited OrElse Now > limite Then Throw New Exception("El sustituto de SQL Server no arrancó")
                Threading.Thread.Sleep(100)
            End Try
        Loop
        Inicio.Cargar_Configuracion()
        Dim strPuerto As String = "," & Configuration.ConfigurationManager.AppSettings("Puerto") & ";"
        modSvrSql = modNomSvrSql & "," & Puerto
        modstrcnnBDCba = modstrcnnBDCba.Replace(strPuerto, "," & Puerto & ";")
        modstrcnnBDCnt = modstrcnnBDCnt.Replace(strPuerto, "," & Puerto & ";")
        modstrcnnBDOpe = modstrcnnBDOpe.Replace(strPuerto, "," & Puerto & ";")
        modstrCnnBDSEG = modstrCnnBDSEG.Replace(strPuerto, "," & Puerto & ";")
        Inicio.Leer_Parametros()
    End Sub

    Public Shared Sub Detener()
        If Servidor IsNot Nothing AndAlso Not Servidor.HasExited Then
            Servidor.Kill()
            Servidor.WaitForExit()
        End If
        Servidor = Nothing
    End Sub

#Region " Base de datos "

    Public Shared Function Consulta(ByVal strCnn As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim tabla As New DataTable
        Using cnn As New SqlConnection(strCnn)
            Dim cmd As New SqlCommand(strSql, cnn)
            For i As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim dap As New SqlDataAdapter(cmd)
            dap.Fill(tabla)
        End Using
        Return tabla
    End Function

    Public Shared Function Escalar(ByVal strCnn As String, ByVal strSql As String, ByVal ParamArray valores() As Object) As Object
        Dim tabla As DataTable = Consulta(strCnn, strSql, valores)
        If tabla.Rows.Count = 0 Then Return Nothing
        Return tabla.Rows(0)(0)
    End Function

    Public Shared Function Cba(ByVal strSql As String, ByVal ParamArray valores() As Object) As DataTable
        Return Consulta(modstrcnnBDCba, strSql, valores)
    End Function

#End Region

#Region " Formas "

    ''' <summary>Lee un campo (control o variable) de la forma, público o privado.</summary>
    Public Shared Function Campo(ByVal obj As Object, ByVal nombre As String) As Object
        Dim t As Type = obj.GetType()
        Do While t IsNot Nothing
            Dim fi As FieldInfo = t.GetField(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return fi.GetValue(obj)
            Dim pi As PropertyInfo = t.GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            If pi IsNot Nothing Then Return pi.GetValue(obj, Nothing)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(obj.GetType().Name, nombre)
    End Function

    ''' <summary>Llama a un procedimiento de la forma (un manejador de eventos, por ejemplo).</summary>
    Public Shared Function Llamar(ByVal obj As Object, ByVal nombre As String, ByVal ParamArray args() As Object) As Object
        Dim mi As MethodInfo = obj.GetType().GetMethod(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
        If mi Is Nothing Then Throw New MissingMethodException(obj.GetType().Name, nombre)
        Try
            Return mi.Invoke(obj, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Oprime el botón número intBoton de la barra de herramientas, como un clic.</summary>
    Public Shared Sub Boton(ByVal frm As Form, ByVal barra As String, ByVal intBoton As Integer, Optional ByVal manejador As String = Nothing)
        Dim tba As ToolBar = CType(Campo(frm, barra), ToolBar)
        Llamar(frm, If(manejador, barra & "_ButtonClick"), tba, New ToolBarButtonClickEventArgs(tba.Buttons(intBoton)))
    End Sub

    ''' <summary>Oprime una tecla sobre un control, llamando al manejador KeyPress o KeyDown dado.</summary>
    Public Shared Sub Tecla(ByVal frm As Form, ByVal manejador As String, ByVal control As String, ByVal tecla As Keys)
        Dim ctl As Object = Campo(frm, control)
        Dim mi As MethodInfo = frm.GetType().GetMethod(manejador, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase)
        If mi.GetParameters()(1).ParameterType Is GetType(KeyPressEventArgs) Then
            Llamar(frm, manejador, ctl, New KeyPressEventArgs(ChrW(tecla)))
        Else
            Llamar(frm, manejador, ctl, New KeyEventArgs(tecla))
        End If
    End Sub

    ''' <summary>Hace la acción y devuelve el reporte que muestra el visor que ésta abre (y lo cierra).</summary>
    Public Shared Function Visor(ByVal accion As Action) As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim rep As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
        Respuestas.CuandoSeAbra("frmCba_ImpReportes", Sub(f)
                                                         rep = CType(CType(f, frmCba_ImpReportes).CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                                                         f.Close()
                                                     End Sub)
        accion()
        Return rep
    End Function

    ''' <summary>Escribe el estado de cuenta &lt;banco&gt;&lt;mes&gt;&lt;año&gt;.csv en la carpeta TrfBan de la unidad.</summary>
    Public Shared Sub EstadoDeCuenta(ByVal strArch As String, ByVal ParamArray lineas() As String)
        Dim strDir As String = Path.Combine(Unidad, "TrfBan")
        Directory.CreateDirectory(strDir)
        File.WriteAllText(Path.Combine(strDir, strArch & ".csv"), String.Join(vbCrLf, lineas) & vbCrLf)
    End Sub

    Public Shared Function Abrir(Of T As {Form, New})() As T
        Dim frm As New T
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Abre la pantalla y teclea la clave del banco seguida de Enter, como el usuario.</summary>
    Public Shared Function AbrirBanco(Of T As {Form, New})(ByVal strBco As String) As T
        Dim frm As T = Abrir(Of T)()
        CType(Campo(frm, "txtBco"), TextBox).Text = strBco
        Tecla(frm, "txtBco_KeyDown", "txtBco", Keys.Enter)
        Return frm
    End Function

    ''' <summary>Hace clic en un renglón de la cuadrícula grdCdx, lo que lo lleva al editor.</summary>
    Public Shared Sub Elegir(ByVal frm As Form, ByVal intRen As Integer)
        Dim grd As DataGrid = CType(Campo(frm, "grdCdx"), DataGrid)
        grd.CurrentRowIndex = intRen
        Llamar(frm, "grdCdx_Click", grd, EventArgs.Empty)
    End Sub

#End Region

End Class

''' <summary>
''' Contesta los mensajes (MessageBox) que el programa muestra: cada respuesta encolada contesta el
''' siguiente mensaje, y el texto de cada mensaje queda en Mensajes.
''' </summary>
Public Class Respuestas

    Public Shared Mensajes As New List(Of String)
    Private Shared Cola As New Queue(Of DialogResult)
    Private Shared WithEvents Reloj As New Timer With {.Interval = 50}

    Public Shared Sub Limpiar()
        Mensajes.Clear()
        Cola.Clear()
        Formas.Clear()
        Reloj.Start()
    End Sub

    Public Shared Sub Encolar(ByVal ParamArray respuestas() As DialogResult)
        For Each r As DialogResult In respuestas
            Cola.Enqueue(r)
        Next
        Reloj.Start()
    End Sub

    Private Shared Formas As New Dictionary(Of String, Action(Of Form))

    ''' <summary>
    ''' La próxima vez que se muestre una forma del tipo dado (un diálogo que abre la pantalla), se
    ''' le aplica la acción (elegir un renglón, cerrarla).
    ''' </summary>
    Public Shared Sub CuandoSeAbra(ByVal tipo As String, ByVal accion As Action(Of Form))
        Formas(tipo) = accion
        Reloj.Start()
    End Sub

    Private Shared Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        For Each frm As Form In New ArrayList(Application.OpenForms)
            If Formas.ContainsKey(frm.GetType().Name) AndAlso frm.Visible AndAlso frm.Modal Then
                Dim accion As Action(Of Form) = Formas(frm.GetType().Name)
                Formas.Remove(frm.GetType().Name)
                accion(frm)
            End If
            If frm.GetType().Name = "MessageBoxForm" AndAlso frm.Visible Then
                Mensajes.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                frm.DialogResult = If(Cola.Count > 0, Cola.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Shared Function Ultimo() As String
        If Mensajes.Count = 0 Then Return ""
        Return Mensajes(Mensajes.Count - 1)
    End Function

End Class
