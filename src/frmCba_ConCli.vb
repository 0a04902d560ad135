' Shows a searchable client list and hands the chosen client's key, name and trade name back
' through module-level variables. On load, every row of vwCli is read once into a DataView bound
' to the grid. Typing in the name box then only changes that view's RowFilter, with no further
' database calls. A double-click or the insert button copies the current row and closes the form.
' Any other close clears modClaveCli, so callers can tell a cancel from a pick.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Public Class frmCba_ConCli
    '******************
    '** Declarations **
    '******************
    'Clases instanciadas
    Private claExhibeLogo As New claseExhibeLogo

    'Declara variables de impresión
    Dim frmImp As New frmCba_ImpReportes

    'Declara la conexión
    Dim cnnBDOpe As New SqlClient.SqlConnection
    Dim cnnBDOpeGpo As New SqlClient.SqlConnection
    Dim cnnBDOpeSel As New SqlClient.SqlConnection
    Dim cnnBDOpeZon As New SqlClient.SqlConnection
    'Tabla clientes
    Dim dapCli As New SqlClient.SqlDataAdapter, dasCli As New DataSet
    Dim cmdCli As New SqlClient.SqlCommand
    Dim strCli As String
    'Data view para el catalogo
    Dim davCli As New DataView
    Dim datCli As New DataTable
    'Tabla zonas
    Dim dapZon As New SqlClient.SqlDataAdapter, cmdZon As New SqlClient.SqlCommand
    Dim darZon As SqlClient.SqlDataReader
    Dim dasZon As New DataSet
    Dim strZon As String
    'Tabla grupos
    Dim dapGpo As New SqlClient.SqlDataAdapter, cmdGpo As New SqlClient.SqlCommand
    Dim darGpo As SqlClient.SqlDataReader
    Dim dasGpo As New DataSet
    Dim strGpo As String
    'Tabla sucursales
    Dim dapSel As New SqlClient.SqlDataAdapter, cmdSel As New SqlClient.SqlCommand
    Dim darSel As SqlClient.SqlDataReader
    Dim dasSel As New DataSet
    Dim strSel As String

    Dim strDatos As String
    Dim cmdDatos As New SqlClient.SqlCommand

    Dim bolExisteCli As Boolean
    Dim bolExisteGpo As Boolean
    Dim bolExisteSel As Boolean
    Dim bolExisteZon As Boolean

    'Variables generales
    Dim bolClose As Boolean
    Dim strEmail As String
    ''' <summary>
    ''' Starts True so that clearing the name box during load does not filter the grid before
    ''' Exhibe_grid has filled davCli.
    ''' </summary>
    Dim bLoad As Boolean = True

    Dim strFilZon As String
    Dim strFilGpo As String
    Dim strFilSel As String
    Dim strFilNombre As String
    Dim strFiltro As String

    Dim strGpoDes As String
    Dim strSelDes As String
    Dim strZonDes As String

    Dim strMsg As String


    '********************
    '** Events Managers %%
    '********************

    Private Sub frmMail_ConCli_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' bolClose is set only after Asigna_Campos succeeds, so closing by any other path leaves
        ' the key empty.
        If Not bolClose Then modClaveCli = ""
    End Sub

    Private Sub frmCba_ConCli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Carga los parametros para los archivos de imaganes
        Carga_ParametrosImagenes()
        ' Runs after Carga_ParametrosImagenes has set the logo paths in the module variables.
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo

        modClaveCli = ""
        ' Inicializar_Filtros raises txtNombre_TextChanged; the flag makes that handler return
        ' early.
        bLoad = True
        Inicializar_Filtros()
        bLoad = False

        Exhibe_grid()

        Procesa_grid()

        Tool_tips()

        modStrSort = ""
        strGpoDes = ""
        strSelDes = ""

        ' When modStaRep is 1, the insert button is disabled, but a double-click on the grid can
        ' still return a row.
        If modStaRep = 1 Then
            tsInsertar.Enabled = False
        End If

        bolClose = False


        txtNombre.Focus()
    End Sub

    Private Sub tsCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCancelar.Click
        Cursor.Current = Cursors.WaitCursor

        ' Clearing a non-empty box already refilters through TextChanged; the explicit call below
        ' covers a box that was already empty.
        Inicializar_Filtros()
        Procesa_grid()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub tsInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsInsertar.Click
        Try
            ' Any exception, for example from an out-of-range row index, is swallowed, and the
            ' form stays open with nothing returned.
            Asigna_Campos()
            bolClose = True
            Me.Close()

        Catch exc As Exception

        End Try
    End Sub

    Private Sub tsImprimir_Click(sender As System.Object, e As System.EventArgs) Handles tsImprimir.Click
        Cursor.Current = Cursors.WaitCursor

        ' The report form reads modRep and modDataView, so it prints exactly the rows left by the
        ' current filter and sort.
        modRep = 16
        strMsg = "Catálogo de clientes"

        Dim str As String = davCli.Count.ToString
        modDataView = davCli
        frmImp.ShowDialog()

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As System.EventArgs) Handles txtNombre.TextChanged
        If bLoad Then Exit Sub
        ' Refilters on every keystroke, since filtering only works on rows already in memory.
        Procesa_grid()

    End Sub

    Private Sub grdCli_Click(sender As Object, e As System.EventArgs) Handles grdCli.Click
        If grdCli.CurrentRowIndex <> -1 Then
            grdCli.Select(grdCli.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCli_DoubleClick(sender As Object, e As System.EventArgs) Handles grdCli.DoubleClick
        If grdCli.CurrentRowIndex <> -1 Then
            Asigna_Campos()
            bolClose = True
            Me.Close()
        End If
    End Sub


    '********************
    '** Methods %%
    '********************

    Private Sub Asigna_Campos()
        ' The grid is bound to davCli, so CurrentRowIndex points into the filtered and sorted
        ' view, not into the underlying table.
        modClaveCli = davCli.Item(grdCli.CurrentRowIndex).Item("aCve").ToString.Trim
        modNomCli = davCli.Item(grdCli.CurrentRowIndex).Item("aNom").ToString.Trim
        modNomComCli = davCli.Item(grdCli.CurrentRowIndex).Item("aNomCom").ToString.Trim
    End Sub
    Private Sub Procesa_grid()
        ' Mono's DataGrid keeps no rows for a view that was empty until it is bound again, and a
        ' filter that refills a bound empty view leaves its current row stuck at 0, so it is
        ' unbound before the filter changes.
        grdCli.DataSource = Nothing
        Ejecuta_Proceso()

        grdCli.DataSource = davCli
        lblReg.Text = davCli.Count.ToString

        ' Mono's grid keeps row 0 current even when the filter leaves no rows.
        If davCli.Count > 0 Then
            grdCli.Select(grdCli.CurrentRowIndex)
        End If
    End Sub


    Private Sub Ejecuta_Proceso()

        ' For a name that EscapaLike leaves unchanged, such as GAR, this becomes (aNom LIKE
        ' 'GAR*'), a prefix match.
        strFilNombre = "(aNom LIKE " & PreparaStr(EscapaLike(txtNombre.Text) & "*") & ")"

        strFiltro = ""

        ' An empty box gives an empty RowFilter, which shows every loaded client.
        If txtNombre.Text <> "" Then
            strFiltro = strFilNombre
        End If

        davCli.RowFilter = strFiltro

        ' Published in a module variable so other forms can see the active filter.
        modStrFiltro = strFiltro

    End Sub
    Private Sub Exhibe_grid()
        Try

            ' Runs once, at load. The connection is disposed in Finally, so a second call would
            ' fail when Open is reached.
            cnnBDOpe.ConnectionString = modstrcnnBDOpe
            cnnBDOpe.Open()
            strCli = " SELECT * " & _
                    " FROM vwCli " & _
                    " ORDER BY aCve"

            dapCli.SelectCommand = New SqlClient.SqlCommand(strCli, cnnBDOpe)
            dasCli = New DataSet
            dapCli.Fill(dasCli, "tblCli")

            datCli = dasCli.Tables("tblCli")

            If Not dasCli Is Nothing Then

                'Clientes
                davCli = New DataView
                ' The grid works from the table's DefaultView, which still holds its rows after
                ' dasCli is disposed below, because davCli keeps the table referenced.
                davCli = dasCli.Tables("tblCli").DefaultView
                grdCli.DataSource = davCli
                ' se selecciona el renglon 
                If grdCli.CurrentRowIndex <> -1 Then
                    grdCli.Select(0)
                End If

            End If

        Catch exc As Exception
            ' On failure the grid keeps whatever view it had, and the form stays open.
            MessageBox.Show(exc.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapCli.Dispose()
            dasCli.Dispose()
            cnnBDOpe.Close()
            cnnBDOpe.Dispose()
        End Try


    End Sub

    Private Sub Inicializar_Filtros()
        txtNombre.Text = ""
    End Sub

    Private Sub Carga_ParametrosImagenes()

        modLogoChico = modPathImag & "\Sierra1x.png"
        modLogoGrande = modPathImag & "\Sierra1.png"
        modLogoSolo = modPathImag & "\Sierra6.jpg"
        modLogoSierra = modPathImag & "\Sierra4.jpg"
        modSierraNet = modPathImag & "\SierraNet.png"

    End Sub
    Private Function PreparaStr(ByVal strValor As String) As String
        ' A blank value becomes the unquoted word NULL rather than an empty quoted string.
        If strValor.Trim = "" Then Return "NULL"
        ' Single quotes are doubled so that a name like O'Brien does not end the filter's string
        ' literal early. Trimming happens after this, so edge spaces are dropped as well.
        strValor = Replace(strValor, "'", "''")
        Return "'" & strValor.Trim & "'"

    End Function

    Private Sub Tool_tips()
        ' Chr(13) splits the tooltip into two lines.
        ToolTip1.SetToolTip(grdCli, "Doble click en registro para insertar" & Chr(13) & "Click en columna para ordenar")

    End Sub


End Class
