Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmCba_AltIvaAcr
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one cell of the current grid row: the column for month intMes, under concept strCve.
    ''' Several codes only read their cell into a module field, and code 41 combines the fields
    ''' earlier calls left behind. So for a month, codes 01, 11, 21 and 31 must run before 41;
    ''' otherwise 41 uses whatever those fields held from another row or month.
    ''' </summary>
    Private Sub Asignar_dec()
        ' One exception variable serves every Catch below, and none of them inspects it; each one
        ' only supplies a zero.
        Dim ex As Exception
        ' A month outside 1 to 12, or a code not listed under that month, matches no Case and
        ' changes nothing, neither the grid nor the module fields.
        Select Case intMes
            Case 1 'Para el mes de Enero
                ' Every month repeats the same seven codes with only the column name changed. A
                ' change to one code's rule has to be made in all twelve blocks, keeping "Ene" to
                ' "Dic" matched to months 1 to 12.
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        ' Calcular_decIvaCob leaves its result in decIvaCob, which is written here
                        ' and later used as the starting amount for code 41.
                        Calcular_decIvaCob()
                        ' The grid's current row index is used directly as the row index into
                        ' davCdx. This holds only while the grid shows davCdx's rows in the same
                        ' order.
                        davCdx(grdCdx.CurrentRowIndex).Item("Ene") = decIvaCob

                    Case "11" ' I.V.A. a Favor Mes Anterior
                        ' January alone takes its carried credit from mIvaFav; every later month
                        ' uses decIvaFavAnt instead.
                        davCdx(grdCdx.CurrentRowIndex).Item("Ene") = mIvaFav
                        Try
                            ' The cell is read back rather than mIvaFav being copied, so decIvaFav
                            ' holds the value as the column stored it. A null or non-numeric cell
                            ' cannot become a Decimal and drops to 0.
                            decIvaFav = davCdx(grdCdx.CurrentRowIndex).Item("Ene")
                        Catch ex
                            ' With a zero here, code 41 subtracts no carried credit for January.
                            decIvaFav = 0
                        End Try

                    Case "21" ' I.V.A. Acreditable
                        ' With modStaCnx equal to "1" the amount is computed and overwrites the
                        ' cell. With any other value the cell is left as it is, and its current
                        ' contents become decIvaAcr.
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            ' decIvaAcr is both shown here and kept for the code 41 subtraction,
                            ' so the two always agree for this month.
                            davCdx(grdCdx.CurrentRowIndex).Item("Ene") = decIvaAcr
                        Else
                            Try
                                ' With Option Strict Off the Object cell converts to Decimal
                                ' implicitly. A DBNull or text cell throws, and the zero keeps the
                                ' later subtraction from failing.
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Ene")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            ' Refunds are only read, never written, so this cell keeps whatever it
                            ' already held. A blank or unreadable cell counts as 0 in code 41.
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Ene")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            ' Example: collected 1,000, carried 200, creditable 500, refunded 100
                            ' gives 200. Nothing limits the result, so 100 - 300 - 0 - 0 writes
                            ' -200 into the cell.
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            ' Months after intMaxMes get 0 written, replacing whatever the cell
                            ' held before.
                            decIvaDif = 0
                        End If
                        ' The cell is written in both branches, so running code 41 always replaces
                        ' the cell's previous contents.
                        davCdx(grdCdx.CurrentRowIndex).Item("Ene") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            ' Other payments are read into decIdeCom only. The cell is not
                            ' written, and decIdeCom is not part of the code 41 subtraction.
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Ene")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        ' The cell receives decIvaPag as Iva_aPagar leaves it. If that call does
                        ' not set decIvaPag, the value from an earlier call is written again.
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Ene") = decIvaPag
                End Select

            Case 2 ' Para el mes de Febrero
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Feb") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        ' From February on, the carried credit comes from decIvaFavAnt. It is put
                        ' into decIvaFav first, so a later code 41 in the same month subtracts
                        ' exactly the amount written here.
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Feb") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            ' As in January, the computed creditable VAT replaces anything already
                            ' in the February cell.
                            davCdx(grdCdx.CurrentRowIndex).Item("Feb") = decIvaAcr
                        Else
                            Try
                                ' Reading from this month's column ("Feb") keeps decIvaAcr tied to
                                ' the month being processed. A value typed into another month's
                                ' column has no effect here.
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Feb")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Feb")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            ' Same rule as every month from 1 to 11: compute only while intMes
                            ' does not exceed intMaxMes, otherwise write 0.
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Feb") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Feb")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        ' Codes 01 to 41 should be processed first in the same month, since the
                        ' cell takes whatever decIvaPag holds after the call.
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Feb") = decIvaPag
                End Select

            Case 3 ' Para el mes de Marzo
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Mar") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Mar") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Mar") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Mar")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Mar")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev   'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Mar") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Mar")
                        Catch ex
                            decIdeCom = 0
                        End Try

                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Mar") = decIvaPag
                End Select

            Case 4 ' Para el mes de Abril
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Abr") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Abr") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Abr") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Abr")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Abr")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Abr") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Abr")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Abr") = decIvaPag
                End Select

            Case 5 ' Para el mes de Mayo
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("May") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("May") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("May") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("May")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("May")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("May") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("May")
                        Catch ex
                            decIdeCom = 0
                        End Try

                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("May") = decIvaPag
                End Select

            Case 6
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Jun") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Jun") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Jun") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Jun")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Jun")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Jun") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Jun")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Jun") = decIvaPag
                End Select

            Case 7
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Jul") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Jul") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Jul") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Jul")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Jul")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Jul") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Jul")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    ' The remark on this code differs from other months, but the step is the same:
                    ' call Iva_aPagar and write decIvaPag.
                    Case "51" '' Por asentarse en Contabilidad 
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Jul") = decIvaPag
                End Select

            Case 8
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Ago") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Ago") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Ago") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Ago")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Ago")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Ago") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Ago")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Ago") = decIvaPag
                End Select

            Case 9
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Sep") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Sep") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Sep") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Sep")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Sep")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Sep") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Sep")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Sep") = decIvaPag
                End Select

            Case 10
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Oct") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Oct") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Oct") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Oct")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Oct")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Oct") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Oct")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" '' Por asentarse en Contabilidad 
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Oct") = decIvaPag
                End Select

            Case 11
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Nov") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Nov") = decIvaFav

                    Case "21" ' I.V.A. Acreditable
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Nov") = decIvaAcr
                        Else
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Nov")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Nov")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Nov") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Nov")
                        Catch ex
                            decIdeCom = 0
                        End Try
                    Case "51" '' Por asentarse en Contabilidad 
                        Iva_aPagar()
                        davCdx(grdCdx.CurrentRowIndex).Item("Nov") = decIvaPag
                End Select

            Case 12
                Select Case strCve
                    Case "01" 'I.V.A. Cobrado
                        Calcular_decIvaCob()
                        davCdx(grdCdx.CurrentRowIndex).Item("Dic") = decIvaCob

                    Case "11" ' I.V.A. a favor mes anterior
                        decIvaFav = decIvaFavAnt 'I.V.A. a Favor
                        davCdx(grdCdx.CurrentRowIndex).Item("Dic") = decIvaFav

                    Case "21" ' I.V.A. Acreditable 
                        If modStaCnx = "1" Then 'si los modulos estan conectados entonces calcula el IVA Acreditable
                            'Se trata de que aparezca el I.V.A. Acreditable y que además
                            'Se actualice en la tabla de Cuadro de Diálogo.
                            Calcular_IvaAcreditado()
                            davCdx(grdCdx.CurrentRowIndex).Item("Dic") = decIvaAcr
                        Else
                            ' With modules not connected, the December value is whatever the cell
                            ' holds. An empty cell makes decIvaAcr 0 for the December subtraction.
                            Try
                                decIvaAcr = davCdx(grdCdx.CurrentRowIndex).Item("Dic")
                            Catch ex
                                decIvaAcr = 0
                            End Try
                        End If

                    Case "31" ' I.V.A. Devuelto
                        Try
                            decIvaDev = davCdx(grdCdx.CurrentRowIndex).Item("Dic")
                        Catch ex
                            decIvaDev = 0
                        End Try

                    Case "41" ' I.V.A. Pagado
                        ' December follows the same intMaxMes rule as months 1 to 11. Example:
                        ' collected 800, carried 0, creditable 300, refunded 0 writes 500.
                        'A partir del mes de Diciembre no se calcula.
                        If intMes <= intMaxMes Then
                            decIvaDif = decIvaCob - decIvaFav - decIvaAcr - decIvaDev 'I.V.A. Pagado
                        Else
                            decIvaDif = 0
                        End If
                        davCdx(grdCdx.CurrentRowIndex).Item("Dic") = decIvaDif

                    Case "44" '' I.V.A. de Otros Pagos
                        Try
                            decIdeCom = davCdx(grdCdx.CurrentRowIndex).Item("Dic")
                        Catch ex
                            decIdeCom = 0
                        End Try

                    Case "51" ''I.V.A. a Favor
                        Iva_aPagar()
                        ' December, like every month, writes decIvaPag unchanged. Any carry into a
                        ' following period depends on what Iva_aPagar sets.
                        davCdx(grdCdx.CurrentRowIndex).Item("Dic") = decIvaPag
                End Select
        End Select
    End Sub

End Class
