Imports System.Data.SqlClient

''' <summary>
''' Consulta de cuentas bancarias (vwBco). Elegir un renglón (doble click, Enter o Aceptar) deja
''' su clave de 3 dígitos en modClaveBan y cierra; cerrar sin elegir deja modClaveBan = "". Las
''' formas guardan una sola instancia y la exhiben cada vez, así que cada exhibición relee la vista.
''' </summary>
Public Class frmCba_ConsultarBancos

    Private claExhibeLogo As New claseExhibeLogo

    Private cnnBDCba As New SqlConnection
    Private dapBco As New SqlDataAdapter
    Private dasBco As New DataSet
    Private davBco As New DataView
    Private strBco As String

    Private Sub frmCba_ConsultarBancos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        claExhibeLogo.clase_ExhibeLogo()
        PicLogo.Image = claExhibeLogo.clase_imgLogo
        ToolTip1.SetToolTip(grdBco, "Doble click o Enter en el registro para elegirlo")
    End Sub

    Private Sub frmCba_ConsultarBancos_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Cada ShowDialog empieza sin elección y con la vista actualizada
        If Me.Visible Then
            modClaveBan = ""
            Exhibe_grid()
            grdBco.Focus()
        End If
    End Sub

    Private Sub grdBco_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBco.Click
        If grdBco.CurrentRowIndex <> -1 Then
            grdBco.Select(grdBco.CurrentRowIndex)
        End If
    End Sub

    Private Sub grdBco_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdBco.DoubleClick
        Elegir()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' El grid toma Enter y Escape antes de su KeyDown: aquí Enter elige el renglón y Escape
        ' cierra sin elegir
        If keyData = Keys.Enter And grdBco.Focused Then
            Elegir()
            Return True
        End If
        If keyData = Keys.Escape Then
            modClaveBan = ""
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Elegir()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        modClaveBan = ""
        Me.Close()
    End Sub

    Private Sub Elegir()
        ' El renglón se lee en davBco, que es la vista del grid (sigue su orden)
        If grdBco.CurrentRowIndex <> -1 And grdBco.CurrentRowIndex < davBco.Count Then
            modClaveBan = davBco.Item(grdBco.CurrentRowIndex).Item("aBco").ToString.Trim
            Me.Close()
        End If
    End Sub

    Private Sub Exhibe_grid()
        Try
            cnnBDCba = New SqlConnection(modstrcnnBDCba)
            cnnBDCba.Open()
            strBco = "SELECT * FROM vwBco ORDER BY aBco"
            dapBco.SelectCommand = New SqlCommand(strBco, cnnBDCba)
            dasBco = New DataSet
            dapBco.Fill(dasBco, "tblBco")
            davBco = dasBco.Tables("tblBco").DefaultView
            grdBco.DataSource = davBco
            If grdBco.CurrentRowIndex <> -1 Then
                grdBco.Select(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            dapBco.Dispose()
            cnnBDCba.Close()
            cnnBDCba.Dispose()
        End Try
        lblReg.Text = davBco.Count.ToString
    End Sub

End Class
