Imports System.Configuration
Imports System.Data.SqlClient

''' <summary>
''' Arranque del sistema: fija las variables globales que las pantallas leen antes de que alguna
''' las asigne (servidor, bases de datos, año, mes de trabajo, empresa, usuario y los parámetros de
''' CbaPrm) y exhibe el menú principal.
''' </summary>
Public Module Inicio

    Public Sub Main()
        Application.EnableVisualStyles()
        Cargar_Configuracion()
        Leer_Parametros()
        Application.Run(New frmCba_Menu)
    End Sub

    ''' <summary>
    ''' Lee de app.config el servidor, las bases de datos, la empresa y el usuario.
    ''' </summary>
    Public Sub Cargar_Configuracion()
        Dim conf As System.Collections.Specialized.NameValueCollection = ConfigurationManager.AppSettings
        modNomSvrSql = conf("Servidor")
        modSvrSql = modNomSvrSql & "," & conf("Puerto")
        modPswSql = conf("PswSql")
        modCnx = conf("Conexion")
        modstrBDCba = conf("BDCba")
        modstrBDCnt = conf("BDCnt")
        modstrBDOpe = conf("BDOpe")
        modstrBDSEG = conf("BDSEG")
        modstrcnnBDCba = Cadena_Conexion(modstrBDCba)
        modstrcnnBDCnt = Cadena_Conexion(modstrBDCnt)
        modstrcnnBDOpe = Cadena_Conexion(modstrBDOpe)
        modstrCnnBDSEG = Cadena_Conexion(modstrBDSEG)
        modAno = Right(modstrBDCba, 4)
        modNombreEmpresa = conf("Empresa")
        modClaveUsuarioAcceso = conf("Usuario")
        modNombreUsuarioAcceso = conf("NombreUsuario")
        modClaveUsuario = modClaveUsuarioAcceso
        modNombreUsuario = modNombreUsuarioAcceso
        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"
    End Sub

    Private Function Cadena_Conexion(ByVal strBD As String) As String
        Return "Data Source=" & modSvrSql & ";User ID=" & modSa & ";Password=" & modPswSql & ";Initial Catalog=" & strBD & ";POOLING=FALSE"
    End Function

    ''' <summary>
    ''' Lee el registro '0001' de CbaPrm: mes de trabajo, su nombre y último día, domicilio,
    ''' vectores, tasas de IVA, cuenta de IVA acreditable e IVA a favor; y el vector de años de SegAnos.
    ''' </summary>
    Public Sub Leer_Parametros()
        Dim cnnBDCba As New SqlConnection(modstrcnnBDCba)
        Dim cmdCba As New SqlCommand("SELECT * FROM CbaPrm WHERE CbaPrm_Cve = @Cve", cnnBDCba)
        cmdCba.Parameters.Add("@Cve", SqlDbType.Char, 4).Value = "0001"
        cnnBDCba.Open()
        Dim darCba As SqlDataReader = cmdCba.ExecuteReader()
        If darCba.Read Then
            modMesOpe = darCba.GetString(1).Trim
            modMesOpe = StrDup(2 - Len(modMesOpe), "0") & modMesOpe
            modDom = darCba.GetString(3)
            modCol = darCba.GetString(4)
            modCiu = darCba.GetString(5)
            modRfc = darCba.GetString(6)
            modUrl = darCba.GetString(9)
            modVecCba = darCba.GetString(10)
            mIvaZf = CInt(darCba.GetDecimal(11))
            mIvaInt = CInt(darCba.GetDecimal(12))
            mVecIva = darCba.GetString(13)
            mVecAud = darCba.GetString(14)
            mCtaIvaAcr = darCba.GetString(15).Trim
            mIvaFav = darCba.GetDecimal(16)
        End If
        darCba.Close()
        cnnBDCba.Close()
        ' Vector de años de los sistemas (SegAnos), que el cierre anual actualiza
        Dim cnnBDSEG As New SqlConnection(modstrCnnBDSEG)
        cnnBDSEG.Open()
        modVectorAnos = CStr(New SqlCommand("SELECT SegAnos_VectorAnos FROM SegAnos", cnnBDSEG).ExecuteScalar())
        cnnBDSEG.Close()
        modNomMes = StrConv(MonthName(CInt(modMesOpe)), VbStrConv.ProperCase)
        modDia = CStr(Date.DaysInMonth(CInt(modAno), CInt(modMesOpe)))
    End Sub

End Module
