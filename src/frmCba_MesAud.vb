Imports System.Data.SqlClient
Partial Public Class frmCba_MesAud
    Inherits System.Windows.Forms.Form
    Dim claExhibeLogo As New claseExhibeLogo
    Private cnnBDCba As New SqlClient.SqlConnection
    Private dapCba As New SqlClient.SqlDataAdapter
    Private darCba As SqlClient.SqlDataReader
    Private cmdCba As New SqlClient.SqlCommand
    Private strPrm As String
    Private cmdDatos As New SqlClient.SqlCommand
    Private darDatos As SqlClient.SqlDataReader
    Private strDatos As String
    ''' <summary>
    ''' Slots 1 to 12 match the 1-based character positions of mVecAud, one check box per month;
    ''' slot 0 is never filled.
    ''' </summary>
    Dim ctrlVecMes(12) As CheckBox
    ''' <summary>
    ''' Key of the CbaPrm row that Leer_Parametros reads and Grabar_parametros updates.
    ''' </summary>
    Dim strClave As String = "0001"
    ''' <summary>
    ''' Set to True only after the row has been found and read, even when the default mask was used.
    ''' </summary>
    Dim bolExisteRegistro As Boolean

    ''' <summary>
    ''' Loop counter shared by Exhibe_MesAud and Cargar_mVecAud; the toolbar handler declares its
    ''' own local copy.
    ''' </summary>
    Dim intI As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' The order matters: mVecAud must be loaded and ctrlVecMes filled before Exhibe_MesAud reads
    ''' them, or a null array entry throws.
    ''' </summary>
    Private Sub frmCba_MesAud_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        Leer_Parametros()
        Cargar_CheckBox()
        Exhibe_MesAud()
    End Sub

    Private Sub tbaPrincipal_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbaPrincipal.ButtonClick
        Dim intI As Integer
        Dim exError As Exception
        intI = tbaPrincipal.Buttons.IndexOf(e.Button)
        ' Comprueba que sea el botón "Grabar"
        If intI = 2 Then
            ' The save and update routines rethrow on failure, so the security entry and Me.Close
            ' are skipped and the error is shown again here.
            Try
                Grabar_parametros()
                ' strTipo and strActividad are set before Registra_seguridad is called, and the
                ' activity text includes the 12-character mask just saved.
                strTipo = "M"
                strActividad = "Modificación: Mes auditado. " & mVecAud
                Registra_seguridad()
                Me.Close()
            Catch exError
                MessageBox.Show(exError.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Character n of mVecAud checks box n. For example, "100000000001" checks only months 1 and
    ''' 12. Any other character, or a position past the end of a short string, leaves the box
    ''' unchecked.
    ''' </summary>
    Private Sub Exhibe_MesAud()
        intI = 1
        Do
            If Mid(mVecAud, intI, 1) = "1" Then
                ctrlVecMes(intI).Checked = True
            Else
                ctrlVecMes(intI).Checked = False
            End If
            intI = intI + 1
        Loop Until intI > 12
    End Sub

    ''' <summary>
    ''' The Mid statement replaces characters in place and keeps the string's length, so mVecAud is
    ''' expected to already hold 12 characters.
    ''' </summary>
    Private Sub Cargar_mVecAud()
        intI = 1
        Do
            If ctrlVecMes(intI).Checked Then
                Mid(mVecAud, intI, 1) = "1"
            Else
                Mid(mVecAud, intI, 1) = "0"
            End If
            intI = intI + 1
        Loop Until intI > 12
    End Sub
    Private Sub Leer_Parametros()
        Dim exErrorTran As Exception
        Try
            bolExisteRegistro = False
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            ' The key is quoted by PreparaStr and joined into the SQL text.
            strPrm = "SELECT * FROM CbaPrm WHERE CbaPrm_Cve = " & PreparaStr(strClave)
            cmdCba = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            dapCba.SelectCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            darCba = cmdCba.ExecuteReader()
            If darCba.HasRows Then
                If darCba.Read Then
                    Try
                        Try
                            ' Ordinal 14 is the fifteenth column of SELECT *. GetString throws on
                            ' NULL or on a non-string value, and the inner catch then uses twelve
                            ' zeros so that every box starts unchecked.
                            mVecAud = darCba.GetString(14)
                        Catch exErrorTran
                            mVecAud = "000000000000"
                        End Try
                        bolExisteRegistro = True
                    Catch exErrorTran
                        MessageBox.Show(exErrorTran.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                End If
            End If
        Catch exErrorTran
            MessageBox.Show(exErrorTran.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            cmdCba.Dispose()
            dapCba.Dispose()
            ' darCba stays Nothing if Open or ExecuteReader failed.
            If darCba IsNot Nothing Then darCba.Close()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub

    Private Sub Actualiza_datos()
        Dim exErrorTran As Exception
        Try
            cnnBDCba.ConnectionString = modstrcnnBDCba
            cnnBDCba.Open()
            cmdDatos = New SqlClient.SqlCommand(strDatos, cnnBDCba)
            cmdDatos.ExecuteNonQuery()
        Catch exErrorTran
            ' Rethrowing lets Grabar_parametros and the toolbar handler see the failure, so the
            ' form stays open.
            MessageBox.Show("Error al actualizar datos:" & Err.Number & " " & Err.Description, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        Finally
            cmdDatos.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
    End Sub
    Private Sub Grabar_parametros()
        Dim exErrorTran As Exception
        ' *** Cargar mVecAud
        Cargar_mVecAud()
        Try
            strPrm = "UPDATE CbaPrm SET CbaPrm_VecAud = " & PreparaStr(mVecAud) & " WHERE CbaPrm_Cve = " & PreparaStr(strClave)
            dapCba.UpdateCommand = New SqlClient.SqlCommand(strPrm, cnnBDCba)
            ' Actualiza_datos executes whatever text is in strDatos, so it has to be assigned
            ' first.
            strDatos = strPrm
            Actualiza_datos()
            ' Reached only when the update raised no exception.
            Beep()
        Catch exErrorTran
            MessageBox.Show(exErrorTran.Message.ToString, "Status", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Throw
        Finally
            dapCba.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills slots 1 to 12 of ctrlVecMes, which both loops index.
    ''' </summary>
    Private Sub Cargar_CheckBox()
        ctrlVecMes(1) = CheckBox1
        ctrlVecMes(2) = CheckBox2
        ctrlVecMes(3) = CheckBox3
        ctrlVecMes(4) = CheckBox4
        ctrlVecMes(5) = CheckBox5
        ctrlVecMes(6) = CheckBox6
        ctrlVecMes(7) = CheckBox7
        ctrlVecMes(8) = CheckBox8
        ctrlVecMes(9) = CheckBox9
        ctrlVecMes(10) = CheckBox10
        ctrlVecMes(11) = CheckBox11
        ctrlVecMes(12) = CheckBox12
    End Sub
    ''' <summary>
    ''' Blank or whitespace-only input becomes the unquoted literal NULL. Any other value has its
    ''' single quotes doubled, is trimmed and is then quoted, so "a'b " becomes 'a''b'.
    ''' </summary>
    Private Function PreparaStr(ByVal strValor As String) As String
        If strValor.Trim = "" Then
            Return "NULL"
        End If
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"
    End Function
End Class
