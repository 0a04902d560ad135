Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Imports System.Data
Imports System.Data.Odbc
Imports System.Management

''' <summary>
''' Application-wide state. Each Public member is a single value that every form can reach without
''' qualification. A value set by one screen stays until some other code overwrites it, so a read is
''' only meaningful after the assignment it depends on.
''' </summary>
Module Module1

#Region " Definición de variables "

    Public modClaveLicencia As String '.- Clave de la Licencia
    Public modCodigo As String '.- Código de la Licencia
    Public modClaveIns As String '.- Clave de instalación del sistema
    Public modClaveNom As String '.- Clave del Colaborador
    Public modClaveUco As String '.- Clave del Concepto de Inventario
    Public modClaveBas As String '.- Clave de la Base
    Public modClaveRec As String '.- Clave de la Receta
    Public modGpoSel As String '.- Grupo de Selección
    Public modMarTip As String '.- Marca del Tipo
    Public modPorc As String '.- Porcentaje
    Public modClaveUpc As String '.- Clave de la Unidad de Pago
    Public modCanImp As String '.- Cantidad
    Public modConcContab As String '.- Concepto de Contabilización
    Public modPassword As String '.- Password
    Public modPasswordAcceso As String '.- Password del usuario con el cual tiene acceso
    Public modClaveUsuario As String '.- Clave de Identificación del Usuario
    Public modClaveUsuarioAcceso As String '.- Clave de Identificación del Usuario que tiene acceso
    Public modNombreUsuarioAcceso As String '.- Nombre del Usuario que tiene acceso para validar operación
    Public modTipo As String '.- Tipo
    Public modClaveCen As String '.- Clave del Nodo o Código de Centro de Costo
    Public modAutorizaciones As String '.- Autorizaciones de la Licencia
    Public modAno As String '.- Año de Presentación de la Información
    Public modOpciones As String '.- Opciones de los Reportes
    Public modFecImp As String '.- Fecha de Impresión de los Odómetros
    Public modFecSta As String '.- Fecha de Corte de Impartición
    Public modPolCheck As String '.- Valor del Check de Impresión de Polizas
    Public modForCve As String '.- Formato de Clave
    Public modVectorAnos As String '.- Vector de los Años de Información
    Public modVecSel As String '.- Vector de Selección
    Public modClaveGpo As String '.- Clave del Grupo
    Public modClaveSel As String '.- Clave de Selección 
    Public modStrSort As String '.- String para ordenar
    Public modStrFiltro As String '.- Filtro de busqueda
    Public modClave As String '.- Clave
    Public modNol As String '.- Numero de Linea
    Public modNoc As String '.- Numero de Columna o Columna a Leer
    Public modSvrSql As String '.- Nombre del Servidor
    Public modNomSvrSql As String 'Nombre del server SQL
    Public modPathSvrSieSqlHtp As String '.- Path (Url) del Servidor de Datos
    Public modPathCarpPcHtp As String '.- Path (Url) de la Carpeta local
    Public modPathCarpSvrSieHtp As String '.- Path (Url) de la Carpeta del Servidor de Datos
    Public modArchHtp As String '.- Archivo HTML
    Public modTitHtp As String '.- Titulo del Reporte
    ''' <summary>
    ''' Starts as False until code assigns it.
    ''' </summary>
    Public modAccesoAutorizado As Boolean '.- Acceso Autorizado
    Public modNombreEmpresa As String '.- Nombre de la Empresa
    Public modNombreUsuario As String '.- Nombre del Usuario
    Public modVecAud As String '.- Vector de auditoria
    Public modExhPol As String '.- Exhibe Polizas (1=Concentrada;2=Detallada)
    Public modRep As Integer '.- Número de Reporte
    Public modRepBas As Integer '.- Reporte de la Base
    Public modRepRec As Integer '.- Reporte de la Receta
    Public modStaRep As Integer '.- Status del Reporte
    Public modTip As Integer '.- Tipo (1=Insumo,2=Empaque,3=Equipo)
    Public modRecVer As Integer '.- Rectificaciones de la Versión
    Public modRecPv As Integer '.- Rectificaciones del Precio de Ventas
    Public modRecMc As Integer '.- Rectificaciones de la Mano de Obra
    Public modTotRec As Integer '.-Total de Recetas
    Public modInsMp As Integer '.- Suma de Insumos MP
    Public modInsMo As Integer '.- Suma de Insumos MO
    Public modInsEq As Integer '.- Suma de Insumos EQ
    Public modBas As Integer '.- Suma de Bases
    Public modIns As Integer '.- Suma de Insumos
    Public modAli As Integer '.- Suma de Alimentos
    Public modBeb As Integer '.- Suma de Bebidas
    Public modTotPlus As Integer '.- Total del Plus
    Public modPlus As Integer '.- Plus
    Public modTipCom As Integer '.- Tipo de Inventario
    Public modInsTot As String '.- Suma Total de Insumos
    Public modDes As String '.- Llave de Descripción
    Public modClaveIva As String '.- Clave del Código IVA
    Public modTip2 As String '.- Tipo 2
    Public modGrupo As String '.- Grupo
    Public modNombreGrupo As String '.- Nombre del Grupo
    Public modClaveCiudad As String '.- Clave de la Ciudad
    Public modClavePol As String '.- Clave de la Póliza
    Public modClavePolX As String '.- Clave de la Póliza con X
    ''' <summary>
    ''' These four arrays run in parallel: one index describes one warehouse across number, account,
    ''' account name and total. Declared with upper bound 100, each has 101 slots, indices 0 to 100.
    ''' </summary>
    Public modNumAlm(100) As String '.- Número del Almacén
    Public modCtaCntAlm(100) As String
    Public modNomCtaAlm(100) As String
    Public modDecTotAlm(100) As Decimal
    Public modClaveAlm As String '.- Clave del Almacén
    Public modClaveCnt As String '.- Clave de la Cuenta Contable
    Public modNomCta As String '.- Nombre de la Cuenta Contable
    Public modVecCC As String '.- Vector de Centros de Costo
    Public modCtaContab As String '.- Cuenta Contable
    Public modCtaIva As String '.- Cuenta de IVA 1=Acreedora 2=Deudora
    Public modNomCtaIva As String
    Public modCtaComPrv As String '.- Cuenta de Compras del Proveedor
    Public modNomComPrv As String '.- Nombre de Cuenta de Compras de Proveedor
    Public modCtaComCli As String '.- Cuenta de Venta al Cliente
    Public modNomComCli As String '.- Nombre de Cuenta de Venta al Cliente
    Public modForCheque As String '.- Formato de Impresión de Cheques
    Public modClaveBan As String '.- Clave del Banco
    Public modRepIns As Integer '.- Reporte de Insumos
    Public modCatCta As Integer '.- Catalogo de Cuentas CAG=1,Anterior=2
    Public modSta As Integer '.- Status Activo/Inactivo
    Public modStaMod As Integer '.- Status de Modificación
    Public modNomCtaContab As String '.- Nombre de la Cuenta Contable
    Public mCieAnu As Integer '.- Status de Impresión, 0=OK<>0 NO
    Public modFechaPol As String '.- Fecha de la Póliza
    Public modErp As String '.- Tipo de ERP
    Public modClaveConc As String '.- Clave del Concepto
    Public modExhibePoliza As String '.- Exhibe Póliza
    Public modStaExhRepAnt As String '.- Status de Exhibición del Reporte Anterior
    Public modVecCnt As String '.- Vector de la Cuenta Contable
    Public modPolX As String '.- Descripción de la Póliza por X
    Public modCta As String '.- Cuenta
    Public modClaveCec As String '.- Clave del Centro de Costo
    Public modNomCec As String '.- Nombre del Centro de Costo
    Public modNomPolPro As String '.- Nombre de la Póliza de Provisión
    Public modVecDia As String '.- Vector de Días
    Public modStrCvePrvDiot As String '.- Cadena de Clave de Proveedor DIOT
    Public modPolPro As String 'Póliza de Provisión
    Public modFecCom As String 'Fecha de la compra
    Public modCtaVtaNom As String 'Nombre de la Cuenta de Venta
    Public modCtaVta As String 'Cuenta de Venta 41 Nal 61 Gob
    Public modCtaIvaNom As String 'Nombre de la cuenta del IVA
    Public modCtaDot As String 'Cuenta Dotacion 22
    Public modMes As String 'Variable para meses
    Public modChkAlm As String 'Variable para valorar un chk de almacén o gasto
    Public modCtaAlm As String 'Cuenta del Almacen
    Public modCtaAlmNom As String 'Nombre de la cuenta del Almacen
    Public modBan As String 'Variable de Valoración de cuando se cumple una condición se activa la variable
    Public mMes As String 'Variable para movimientos de mes en cuentas contables
    Public modMgeCtaAju As String 'Mensaje para el ajuste contable
    Public modMes2 As String
    Public strTipTer As String
    Public strTipOpe As String
    Public strDescContab As String
    Public strCtaContabX As String
    Public strCtaContab As String
    Public strCtaComp As String
    Public strCtaContabY As String
    Public staCnx As String 'Status de la cadena de Conexion
    Public modNomPrv As String 'Nombre Proveedor
    Public modCvePrv As String 'Clave Proveedor
    Public modClavePrv As String
    Public modClaveCli As String
    Public modCiu As String
    Public modClaveDoc As String 'Tipo de documento
    Public modNomSvr As String 'Nombre del Servidor
    Public modAlm As String 'Almacén
    Public modNomAlm As String 'Nombre del almacén
    Public modClavePais As String 'Clave del Pais
    Public modClaveZon As String 'Clave de la zona
    Public modVecCom As String 'Vector de Compras
    Public modClaveDot As String 'Tipo de Impresión
    Public modFiltro As String 'Declaración del filtro
    Public modUrl As String 'Declaración de la Dirección
    Public modVecCba As String 'Vector de Cuentas de Bancos
    Public modMsg As String 'Mensaje de Texto
    ''' <summary>
    ''' Holds no control until a form assigns one, so reading its members before that raises
    ''' NullReferenceException.
    ''' </summary>
    Public modFecha As DateTimePicker
    Public modImagen As System.Drawing.Image 'Imagen
    Public modstrImagen As String 'Nombre de la imagen 
    Public modFecCtoVta As Date 'Fecha de Corte de Ventas para exhibir los saldos
    Public modDatFecDiot As Date 'Fecha para filtrar reporte de diot
    Public modDecTotDiot As Decimal 'Decimal de Importes totales para la Diot
    Public modDecTotal As Decimal 'Decimal Total
    Public modConVta As String 'Conexion de Ventas
    ''' <summary>
    ''' These Decimal fields start at 0, not Nothing, so a balance that was never set reads as zero
    ''' instead of failing.
    ''' </summary>
    Public mDecDeb As Decimal 'Declaración de Cargos
    Public mDecHab As Decimal 'Declaración de Abonos
    Public mDecIni As Decimal 'Declaración de saldo inicial
    Public mDecFin As Decimal 'Declaración de saldo final
    Public modIntCnx As Integer 'status de conexion al servidor
    Public modTipRep As Integer 'Status de tipo
    Public modDecDepNoAcr As Decimal 'Declaración de depositos no acreditados
    Public modDecCheEnTra As Decimal 'Declaración de cheques en transito
    Public modDecDepNoConc As Decimal 'Declaración de depositos conciliados
    Public modDecCgoNoConc As Decimal 'Declaración de cargos
    Public mIvaFav As Decimal
    Public mVecIva As String 'Vector que contiene el status del % de iva en la poliza
    Public modIntCon As Integer
    Public mLicPc As String ' Declaración de licencia
    Public mLicAutPc As String ' Declaración de licencia autorizada aprox=30 dias
    Public mdblLic As Decimal
    Public modMac As String
    Public modAutorizaLicencia As Boolean
    Public modBalRes As String 'Indicador del balance 1=General 2=Resultados
    Public modTit As String 'Titulo del reporte
    Public modCtaRes As String 'Cuenta de Resultados
    Public modCtaAju As String 'Cuenta de Ajuste
    Public modStaExhRep As String
    Public modNomTipPolPro As String 'Cuenta de clave de la Poliza de Provision
    Public modSalPrm As String 'Saldo Promedio
    Public modSalPrmDia As String 'Saldo Promedio del Dia
    Public modMesOpe As String
    Public modVecSup As String
    Public modVecPrm As String
    Public modVecRep As String 'Variable de Vector del reporte
    Public modIva As String 'Variable que contendra el calculo del iva 0.16
    Public modIvaInc As String 'Variable para el status de iva incluido ej 1=con iva;2=sin iva
    Public modExhFac As String 'Exhibicion de facturas pagadas si o no
    Public modStaRei As String 'Variable que contiene el status de reimpresión si se presionó en preliminar o definitivo ej:P=Preliminar;D=Definitivo
    Public modPedImp As String 'Variable que exhibe o no al imprimir una poliza
    Public modFechas As String
    Public modTitRep As String
    Public modTitRep2 As String 'Titulo adicional del reporte
    Public modTitRep3 As String
    Public modDecIva As Decimal 'Resultado de la operacion del iva
    Public modDecUsoHer As Decimal 'Resultado del uso de herramienta
    Public modDecInd As Decimal 'Ultimo resultado del indice
    Public modPctoMin As Decimal 'Rango minimo de porcentaje menor igual al ultimo indice >=
    Public modPctoMax As Decimal 'Rango maximo de porcentaje mayor igual al ultimo indice <=
    Public modRecMin As Decimal 'Recargo minimo menor igual ultimo indice >=
    Public modRecMax As Decimal 'Recargo maximo mayor igual al ultimo indice <=
    Public modNomMes As String 'Nombre del Mes
    Public modDia As String 'Nombre del Día
    Public modNomCli As String 'Nombre del Cliente
    Public modMon As Integer 'Moneda ej: 1=Moneda Nacional
    Public modAlmCom As String 'Almacen de Compras
    Public modAlmVta As String 'Almacen de Ventas
    Public modAdu As String 'Moneda en Aduana ej 01=Pesos, 02=Dolares
    Public modMoneda As String
    Public modTabIva As Integer 'Tabla para el valor del iva
    Public modDom As String 'Domicilio
    Public modCol As String 'Colonia
    Public modRfc As String 'Registro Federal de Contribuyentes
    Public modFol As String 'Numero de Folio
    Public modFolDg As String 'Digito del Folio
    Public modFolMa As String 'Folio del Mes
    Public modRepPer As String
    Public modNomRepPer As String
    Public modGpo As String
    Public modNomGpo As String
    Public modSel As String
    Public modNomSel As String
    Public modImptxt As String 'Variable para reporte de Diot
    Public modClaveBco As String 'Clave de Banco
    Public modEncabezado As String 'Encabezado
    Public modMensaje As String 'Mensaje
    Public modStaIva As Integer 'Status del iva ej: 1=Iva
    Public modTca As Decimal
    Public modDecTot As Decimal 'Decimal del Total
    Public moddecSalIni As Decimal 'Cifra Decimal del Saldo Inicial
    Public moddecSalFin As Decimal 'Cifra Decimal del Saldo Final
    Public modDecSalBan As Decimal 'Cifra Decimal del Saldo del Banco
    Public modDecSalLib As Decimal 'Cifra Decimal del Saldo de Libros
    Public modDecMov As Decimal 'Cifra Decimal del Movimiento
    Public modBco As String 'Abreviatura del Banco
    Public modCtaBco As String 'Cuenta de Banco
    Public modMonCta As String 'Moneda de la Cuenta
    Public modNomBco As String 'Nombre del Banco
    Public modIntCnt As String 'Integración Contable
    Public modClaveTipPol As String
    Public mErrorLeerSvr As Boolean 'Error de lectura del servidor

    Public intLongReg As Integer = 1024 'Longitud del registro de la licencia
    Public mSvr As String = "alturaserver.example" 'Servidor

    ' Declaración del monto del Iva en Finanzas
    Public mFivaZf As Decimal 'Iva de la Zona Franca
    Public mFivaInt As Decimal 'Iva de Frontera Interior
    '=== Registros 

    Public Structure RegEmpresa
        Public strNombreEmpresa As String
    End Structure

    Public Structure RegistroTem
        Public RegTem As String 'Compra temporal
    End Structure

    Public Structure RegistroCnt
        Public Registro As String
    End Structure

    Public Structure LicenciaTemporal
        Public Licencia As String
        Public NombreFiscal As String
        Public Codigo As String
    End Structure

    Public Structure RegistroLicPc 'Registro de la Licencia
        Public RegLicPc As String 'substring del dia
    End Structure

    ''' <summary>
    ''' Every field is a String, including dates and counts. Comparison or arithmetic on them needs
    ''' an explicit conversion first, and a field never assigned is Nothing.
    ''' </summary>
    Public Structure RegistroLicencia
        Public Licencia As String
        Public NombreFiscal As String
        Public Codigo As String
        Public Clave As String
        Public Autorizaciones As String
        Public StatusPrueba As String
        Public FechaPrueba As String
        Public NumeroAut As String
        Public NumeroSta As String
        Public NumRemAut As String
        Public LicPc As String
        Public Cnx As String 'Conexion de la licencia
        Public ValidBin As String
    End Structure

    Public Structure RegistroServidor
        Public RegistroSql As String
    End Structure

    Public modAutTca As String 'Autorizacion del tipo de cambio
    Public modAutMon As String 'Autorizacion de tipo de moneda
    Public modAutIva As String 'Autorizacion de iva
    Public modAutPco As String
    Public strTipo As String
    Public strActividad As String
    Public mstrPathSvrSqlSft As String

#Region " Registro de Seguridad "

    '=== Declaración 
    Public claRegSeg As New claseRegistraSeguridad 'Objeto de la clase de licencias
    '=== Procedimiento
    Public Sub Registra_seguridad()
        ' Every field of the shared claRegSeg object is set before Registra_Seguridad runs, so the
        ' log entry gets this call's values. Calling it first would record whatever the previous
        ' call left in those fields.
        claRegSeg.NumeroUsuario = modClaveUsuarioAcceso
        ' Trim is called on these values, so modNombreUsuarioAcceso and strActividad must be
        ' assigned before this procedure runs. If either is still Nothing, a
        ' NullReferenceException is raised and no entry is logged. The user key on the line above
        ' is passed untrimmed.
        claRegSeg.NombreUsuario = modNombreUsuarioAcceso.Trim
        ' strTipo and strActividad are shared and keep their last assigned value, so callers must
        ' set both just before calling. Otherwise the entry repeats the previous activity.
        claRegSeg.Tipo = strTipo
        claRegSeg.Actividad = strActividad.Trim()
        claRegSeg.Registra_Seguridad()
    End Sub

#End Region

    Public Function EscapaLike(ByVal strValor As String) As String
        ' Wraps LIKE wildcards and brackets in brackets so they match literally.
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In strValor
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Upper bound 10 gives eleven slots, indices 0 to 10.
    ''' </summary>
    Public modLicMacAdr(10) As String 'Licencia temporal de MAC adress de acceso

    '=== Iva
    Public mIvaZf As Integer 'Iva de la Zona Franca
    Public mIvaInt As Integer 'Iva interior de la frontera

    '=== Importes al 16%,15%,10%,0%
    Public modImpIntVta(55) As Decimal 'Importe de Ventas al Interior Gravado %

    ''' <summary>
    ''' Both objects are created once when the module loads and are shared by every form. Data one
    ''' screen places in them stays visible to the others until it is replaced or cleared.
    ''' </summary>
    Public modDataView As New DataView
    Public modDataSet As New DataSet

    Public mPathUrl As String 'Path de la dirección del url
    Public mstrUrl As String 'Path de la dirección del url

    Public modLicPc As String 'Declaración de licencia
    '=== Configuración del servidor
    Public modSa As String = "sa" 'Acceso al servidor sa
    Public modPswSql As String
    Public modPswSqlNew As String = "<SQL_PASSWORD>"
    Public modAccBD As String
    Public modAccBD2 As String
    Public modCnx As String
    Public mBolErrorSS As String 'Cadena consola
    Public mMsgLic As String


    '=== Servidores SQL
    Public modstrBDSEG As String 'Declaración de la base de datos enlazada
    ''' <summary>
    ''' Each database name above is paired with the connection-string field that follows it. Both
    ''' stay Nothing until configuration code assigns them.
    ''' </summary>
    Public modstrCnnBDSEG As String
    Public modstrBDCba As String 'Declaración de la base de datos enlazada
    Public modstrcnnBDCba As String
    Public modstrBDDot As String 'Declaración de la base de datos enlazada
    Public modstrcnnBDDot As String
    Public modstrBDOpe As String 'Declaración de la base de datos enlazada
    Public modstrcnnBDOpe As String
    Public modstrBDCnt As String
    Public modstrcnnBDCnt As String

    '=== Variables para el logotipo
    Public modPathSierraDocs As String = "\AlturaDocs"
    ''' <summary>
    ''' These paths start with a backslash and have no drive letter. Windows resolves them against
    ''' the root of whichever drive is current when they are used, not against the drive captured in
    ''' modPathImag.
    ''' </summary>
    Public modPathSierraDocsBitMaps As String = "\AlturaDocs\BitMaps"
    Public modPathInsumos As String = "\AlturaDocs\BitMaps\Insumos"
    Public modPathRecetas As String = "\AlturaDocs\BitMaps\Recetas"
    Public modLogoSierra As String
    Public modLogoGrande As String
    Public modLogoChico As String
    Public modLogoSolo As String
    Public modAutorizacionesDemo As String 'Declaración de autorizaciones para la version demo
    Public modSierraNet As String 'Ayuda y soporte en linea

    Public mSup As String 'Superior para la impresión de la cuenta del banco
    Public mCat As String 'Catalogo para la impresión de la cuenta del banco
    Public mSub As String 'Subgrupo para la impresión de la cuenta del banco
    Public mPlu As String 'Plus para la impresión de la cuenta del banco

    Public modSistema As String = "05"
    Public modManualSis As String
    Public modVersionSoftware As String = "Jul-2008"
    Public modMaxSistemas As Integer = 50
    Public modPathMan As String 'Path del manual de operación del sistema
    Public modPathUrl As String = "" 'Variable del Path (Url) virtual que contiene el manual de operación
    Public modPathDirSie As String = "\Sistemas ALTURA" 'Path del directorio de los Sistemas
    Public modPathDirUti As String = "\Utilerias ALTURA\Utilerias de Base de Datos SQL"
    Public modPathDirIns As String = "\Costos\Insumos" 'Path del directorio de los logos de Insumos
    Public modPathDirRec As String = "\Costos\Recetas" 'Path del directorio de los logos de Recetas
    Public modPathDirLog As String = "\Conciliación Bancaria\Logos" 'Path del directorio del Logotipo de la empresa
    Public modPathVenta As String = "C:\BDrive\ZBack" 'Path de las ventas
    ''' <summary>
    ''' The slash forms mirror the backslash folders. modPathVenta2 has no trailing slash, while
    ''' modPathVentaStd2 and modPathVentaRes2 end with one, so file names must be joined differently
    ''' for each.
    ''' </summary>
    Public modPathVenta2 As String = "/BDrive/ZBack"
    Public modPathVentaStd As String = "C:\BDrive\ZBack" 'Path de las ventas
    Public modPathVentaStd2 As String = "/BDrive/ZBack/" 'Path de las ventas
    Public modPathVentaRes As String = "C:\BDrive\ZBack2" 'Path de las ventas
    Public modPathVentaRes2 As String = "/BDrive/ZBack2/" 'Path de las ventas
    ''' <summary>
    ''' modUnidad keeps the first two characters of the working directory, normally the drive
    ''' letter and colon, or the root of a network share. For example, "D:\Apps\Talno" gives
    ''' "D:\AlturaDocs\Imag", and "\\srv\share\dir" gives "\\srv\share\AlturaDocs\Imag".
    ''' </summary>
    Private ReadOnly modUnidad As String = If(Mid(CurDir(), 1, 2) = "\\", Path.GetPathRoot(CurDir()).TrimEnd("\"c), Mid(CurDir(), 1, 2))
    Public modPathImag As String = modUnidad & "\AlturaDocs\Imag"
    ''' <summary>
    ''' The drive part of these folders is computed once, when the module is first used. A later
    ''' change of working directory does not move modPathImag, modPathPdf, modPathLics, modPathBD or
    ''' mstrPathCnt.
    ''' </summary>
    Public modPathPdf As String = modUnidad & "\AlturaDocs\Pdf" 'Path del manual de operación del sistema
    Public modPathLics As String = modUnidad & "\AlturaLics"
    Public modPathBD As String = modUnidad & "\AlturaBD"
    Public mstrPathCnt As String = modUnidad & "\TrfCnt"
    ''' <summary>
    ''' Upper bound 12 gives thirteen slots, indices 0 to 12, in mSalLib, mSalBan and mTc alike.
    ''' Index 12 is valid, and 13 raises IndexOutOfRangeException.
    ''' </summary>
    Public mSalLib(12) As Decimal 'Saldo de Libros entre los 12 meses
    Public mSalBan(12) As Decimal 'Saldo de Bancos entre los 12 meses
    Public mTc(12) As Decimal ' Tipo de Cambio
    Public modStaCnx As String 'Status de la cadena de conexion
    Public mVecAud As String 'Vector de Auditoria

    '=== Variables de bancos
    Public mCtaIvaAcr As String 'Cuenta de Iva Acreedora

    '=== Variables para los nombres de valores de id
    Public mNomId01 As String
    Public mNomId02 As String
    Public mNomId03 As String
    Public mNomId04 As String
    Public mNomId05 As String
    Public mNomId06 As String
    Public mNomId07 As String
    Public mNomId08 As String
    Public mNomId09 As String
    Public mNomId10 As String

    '=== Variables para los importes de id
    Public mImpId01 As Decimal 'Valor del Monto
    ''' <summary>
    ''' Each amount mImpIdNN goes with the name in mNomIdNN of the same number. The amounts start at
    ''' 0 and the names at Nothing.
    ''' </summary>
    Public mImpId02 As Decimal 'Valor del Monto
    Public mImpId03 As Decimal 'Valor del Monto
    Public mImpId04 As Decimal 'Valor del Monto
    Public mImpId05 As Decimal 'Valor del Monto
    Public mImpId06 As Decimal 'Valor del Monto
    Public mImpId07 As Decimal 'Valor del Monto
    Public mImpId08 As Decimal 'Valor del Monto
    Public mImpId09 As Decimal 'Valor del Monto
    Public mImpId10 As Decimal 'Valor del Monto

    '=== Llaves
    Public mPswUsr As String 'Password del Usuario
    Public mPswDoc As String 'Password del Documento
    Public mPswSft As String 'Password del Software
    Public mPswUti As String 'Password del Software
    Public mPswSql As String 'Password del Software
    Public mPswBd As String 'Password de Base de Datos
    Public mPswSrv As String 'Password del Servidor
    Public mPswLic As String 'Password de Licencia

    Public modFiltros As String 'Filtros Para los reportes por Número de Evento, Módulo, Fecha, Usuario

    Public modCnr As String

    Public mExisteLicSs As Boolean

    '=== Variables
    Public mBolValUtiKeyDoc As Boolean

    '=== Registro de seguridad
    Public mSta As String

    Public mFecVal As String
    Public mCod As String
    Public mCve As String

#End Region

End Module
