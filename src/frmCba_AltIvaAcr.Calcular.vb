' Walks every davCdx row once per month up to intMaxMes, calling Asignar_dec for rows with one of
' seven aCve codes, then, for a twelve-month run, writes the balance in favour to the CbaPrm row
' keyed "0001". The loop counters intMes and intI and the key strCve are class fields, so
' Asignar_dec can read them.
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo

Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    '
#End Region

    '
    '
    '
    '
    Private Sub Proceso_Calcular()
        ' With no rows, nothing runs and the progress bar is never set up.
        If davCdx.Count <= 0 Then Exit Sub
        intMax = davCdx.Count
        Parametros_ProgressBar()
        '
        For intMes = 1 To intMaxMes
            PBar1.PerformStep()
            '
            For intI = 0 To davCdx.Count - 1
                ' Moving the grid cursor makes the key below come from row intI.
                grdCdx.CurrentRowIndex = intI
                '
                strCve = davCdx.Item(grdCdx.CurrentRowIndex).Item("aCve").ToString.Trim
                '
                Select Case strCve
                    ' Any other code is skipped.
                    Case "01", "11", "21", "31", "41", "44", "51"
                        '
                        Asignar_dec()
                        '
                End Select
            Next
        Next
        '
        If intMaxMes = 12 Then
            ' Iva_aPagar leaves the balance in the company's favour in decIvaFavAnt: a difference
            ' of -1500.50 saves 1500.50, while VAT to pay (decIvaPag > 0) saves 0.
            If decIvaPag > 0 Then
                mIvaFav = 0
            Else
                mIvaFav = decIvaFavAnt
            End If
            '
            Try
                ' InvariantCulture keeps a point as the decimal separator, so 1500.50 is never
                ' written as 1500,50.
                strPrm = "UPDATE CbaPrm" & _
                    " SET" & _
                    " CbaPrm_IvaFav = " & PreparaStr(mIvaFav.ToString(InvariantCulture)) & _
                    " WHERE CbaPrm_Cve = " & PreparaStr("0001")
                '
                dapCba.UpdateCommand = New SqlCommand(strPrm, cnnBDCdx)
                strDatos = strPrm
                Actualiza_datos()
                '
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString, _
                    "Status", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' dapCba is disposed whether or not the update failed.
                dapCba.Dispose()
            End Try
            '
        End If
        ' Runs for every month count, including those below 12.
        PBar1.Visible = False
        Beep()
    End Sub

End Class
