Imports System.Data.SqlClient

''' <summary>
''' Consulta del catálogo de cuentas contables (CntCat, en la base de datos de Contabilidad).
''' Elegir un renglón (doble click, Enter o Aceptar) deja su clave (grupos de 4 caracteres
''' separados por un espacio) en modClaveCnt y cierra; cerrar sin elegir deja modClaveCnt = "".
''' Las formas guardan una sola instancia y la exhiben cada vez.
''' </summary>
Public Class frmCba_ConsultarCatCtaDesMay

    Private claExhibeLogo As New claseExhibeLogo

    Private cnnBDCnt As New SqlConnection
    Private dapCat As New SqlDataAdapter
    Private dasCat As New DataSet
    Private davCat As New DataView
    Private strCat As String

    Private Sub frmCba_ConsultarCatCtaDesMay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ToolTip1.SetToolTip(grdCat, "Doble click o Enter en el registro para elegirlo")
    End Sub

    Private Sub frmCba_ConsultarCatCtaDesMay_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Cada ShowDialog empieza sin elección y con el catálogo actualizado
        If Me.Visible Then
            modClaveCnt = ""
            Exhibe_grid()
            grdCat.Focus()
        End If
    End Sub

    Private Sub grdCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCat.Click
        If grdCat.CurrentRowIndex <> -1 Then
            grdCat.Select(grdCat.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdCat_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCat.DoubleClick
        Elegir()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' El grid toma Enter y Escape antes de su KeyDown: aquí Enter elige el renglón y Escape
        ' cierra sin elegir
        If keyData = Keys.Enter And grdCat.Focused Then
            Elegir()
            Return True
        End If
        If keyData = Keys.Escape Then
            modClaveCnt = ""
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Elegir()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        modClaveCnt = ""
        Me.Close()
    End Sub

    Private Sub Elegir()
        ' El renglón se lee en davCat, que es la vista del grid (sigue su orden)
        If grdCat.CurrentRowIndex <> -1 And grdCat.CurrentRowIndex < davCat.Count Then
            modClaveCnt = davCat.Item(grdCat.CurrentRowIndex).Item("CntCat_Clave").ToString.Trim
            Me.Close()
        End If
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDCnt = New SqlConnection(modstrcnnBDCnt)
            cnnBDCnt.Open()
            strCat = "SELECT CntCat_Clave, CntCat_Des FROM CntCat ORDER BY CntCat_Clave"
            dapCat.SelectCommand = New SqlCommand(strCat, cnnBDCnt)
            dasCat = New DataSet
            dapCat.Fill(dasCat, "tblCat")
            davCat = dasCat.Tables("tblCat").DefaultView
            grdCat.DataSource = davCat
            If grdCat.CurrentRowIndex <> -1 Then
                grdCat.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapCat.Dispose()
            cnnBDCnt.Close()
            cnnBDCnt.Dispose()
        End Try
        lblReg.Text = davCat.Count.ToString
    End Sub

End Class
