Imports System.Data.SqlClient

''' <summary>
''' Menú principal: abre cada pantalla que ninguna otra abre y los reportes que ninguna pantalla
''' alcanza (catálogo de cuentas, cuentas bancarias, tipos de cambio, registro de seguridad y
''' usuarios).
''' </summary>
Public Class frmCba_Menu

    ''' <summary>
    ''' Builds the header from module state and sets the default range for the security report, from
    ''' the first day of the work month to day modDia. If modDia is past the end of that month, New
    ''' Date throws.
    ''' </summary>
    Private Sub frmCba_Menu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblEmpresa.Text = modNombreEmpresa
        lblPeriodo.Text = "Año " & modAno & " - Mes de trabajo: " & modNomMes
        dtpDesde.Value = New Date(CInt(modAno), CInt(modMesOpe), 1)
        dtpHasta.Value = New Date(CInt(modAno), CInt(modMesOpe), CInt(modDia))
    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the child form closes, so code after a call to Abre runs only then.
    ''' mnuManCieAnu_Click relies on this to read mCieAnu. The form is disposed here because a form
    ''' shown modally is not disposed when it closes.
    ''' </summary>
    Private Sub Abre(ByVal frm As Form)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuAltaBancos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAltaBancos.Click
        Abre(New frmCba_AltaBancos)
    End Sub

    Private Sub mnuSaldos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaldos.Click
        Abre(New frmCba_Saldos)
    End Sub

    Private Sub mnuAltMovBan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAltMovBan.Click
        Abre(New frmCba_AltMovBan)
    End Sub

    Private Sub mnuAltMovLib_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAltMovLib.Click
        Abre(New frmCba_AltMovLib)
    End Sub

    Private Sub mnuManLibParConc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuManLibParConc.Click
        Abre(New frmCba_ManLibParConc)
    End Sub

    Private Sub mnuIdeDep_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIdeDep.Click
        Abre(New frmCba_IdeDep)
    End Sub

    Private Sub mnuRepConcBanc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepConcBanc.Click
        Abre(New frmCba_RepConcBanc)
    End Sub

    Private Sub mnuRepDepConc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepDepConc.Click
        ' frmCba_RepMovConc serves both this menu item and mnuRepCheConc. The item is told apart
        ' only by modTip, which is set before the form is created.
        modTip = 0
        Abre(New frmCba_RepMovConc)
    End Sub

    Private Sub mnuRepCheConc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepCheConc.Click
        modTip = 1
        Abre(New frmCba_RepMovConc)
    End Sub

    Private Sub mnuManCieAnu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuManCieAnu.Click
        Abre(New frmCba_ManCieAnu)
        ' Tras un cierre anual realizado (mCieAnu = 1) se cierra la aplicación, como avisa el proceso
        If mCieAnu = 1 Then Me.Close()
    End Sub

    Private Sub mnuSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSalir.Click
        Me.Close()
    End Sub

#Region " Reportes "

    Private Sub mnuRepCuentas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepCuentas.Click
        ' Each report item gets its own connection, left unopened. Exhibe_Reporte opens and closes
        ' it through the adapter.
        Exhibe_Reporte(1, New SqlCommand("SELECT * FROM CntCat ORDER BY CntCat_Clave", New SqlConnection(modstrcnnBDCnt)))
    End Sub

    Private Sub mnuRepBancos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepBancos.Click
        Exhibe_Reporte(2, New SqlCommand("SELECT * FROM vwBco", New SqlConnection(modstrcnnBDCba)))
    End Sub

    Private Sub mnuRepTc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepTc.Click
        Exhibe_Reporte(15, New SqlCommand("SELECT * FROM CbaTc ORDER BY CbaTc_Fec", New SqlConnection(modstrcnnBDCba)))
    End Sub

    Private Sub mnuRepSeguridad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepSeguridad.Click
        ' The range is half-open. @Hasta is midnight of the day after dtpHasta, so entries at any
        ' time on the end date are included. For example, 1 March to 31 March queries Fec >= 1 Mar
        ' 00:00 and < 1 Apr 00:00.
        Dim cmdSeg As New SqlCommand("SELECT * FROM CbaSeguridad WHERE CbaSeguridad_Fec >= @Desde AND CbaSeguridad_Fec < @Hasta ORDER BY CbaSeguridad_Con", New SqlConnection(modstrcnnBDCba))
        cmdSeg.Parameters.Add("@Desde", SqlDbType.DateTime).Value = dtpDesde.Value.Date
        cmdSeg.Parameters.Add("@Hasta", SqlDbType.DateTime).Value = dtpHasta.Value.Date.AddDays(1)
        ' The text uses the picker dates, not the shifted @Hasta, so it shows the end date the
        ' user chose.
        modFechas = "Del " & dtpDesde.Value.ToShortDateString & " al " & dtpHasta.Value.ToShortDateString
        Exhibe_Reporte(90, cmdSeg)
    End Sub

    Private Sub mnuRepUsuarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRepUsuarios.Click
        ' DISTINCT works on the user and name pair. A user stored with two different names is
        ' listed twice.
        Exhibe_Reporte(91, New SqlCommand("SELECT DISTINCT CbaSeguridad_Usr, CbaSeguridad_Nom FROM CbaSeguridad ORDER BY CbaSeguridad_Usr", New SqlConnection(modstrcnnBDCba)))
    End Sub

    ''' <summary>
    ''' Llena modDataView con el resultado de la consulta y exhibe el reporte modRep.
    ''' </summary>
    Private Sub Exhibe_Reporte(ByVal intRep As Integer, ByVal cmdDatos As SqlCommand)
        Dim datTabla As New DataTable
        Try
            Dim dapDatos As New SqlDataAdapter(cmdDatos)
            ' Fill opens the closed connection and closes it again after reading.
            dapDatos.Fill(datTabla)
        Catch ex As Exception
            ' On a query error no report is opened, and modDataView and modRep keep their previous
            ' values.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Finally
            ' Finally runs on success and after the Return in Catch, so the connection is closed
            ' on both paths.
            cmdDatos.Connection.Close()
        End Try
        ' The shared view and report number are assigned before the form is created, so
        ' frmCba_ImpReportes can find them when it loads.
        modDataView = New DataView(datTabla)
        modRep = intRep
        Abre(New frmCba_ImpReportes)
    End Sub

#End Region

End Class
