' Stand-in for the Crystal Reports viewer: a control that shows the report it is given: its
' name, its parameter values and the rows of its data in a read-only grid.
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private mReporte As ReportDocument
        Private mPagina As New PageView
        Private mTabs As New TabControl
        Private mHoja As New TabPage
        Private mEncabezado As New Label
        Private mRejilla As New DataGridView

        Public Sub New()
            MyBase.New()
            mEncabezado.Dock = DockStyle.Top
            mEncabezado.AutoSize = True
            mEncabezado.Padding = New Padding(4)
            With mRejilla
                .Dock = DockStyle.Fill
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
            End With
            mHoja.Controls.Add(mRejilla)
            mHoja.Controls.Add(mEncabezado)
            mTabs.Dock = DockStyle.Fill
            mTabs.TabPages.Add(mHoja)
            mPagina.Dock = DockStyle.Fill
            mPagina.Controls.Add(mTabs)
            Me.Controls.Add(mPagina)
        End Sub

        ' Set by the designer code; the stand-in has no views, group tree, toolbar or formulas.
        Public Property ActiveViewIndex() As Integer
        Public Property DisplayGroupTree() As Boolean
        Public Property SelectionFormula() As String
        Public Property ShowCloseButton() As Boolean
        Public Property ShowGroupTreeButton() As Boolean
        Public Property ShowRefreshButton() As Boolean
        Public Property ViewTimeSelectionFormula() As String

        ''' <summary>The report shown (a ReportDocument); Nothing clears the view.</summary>
        Public Property ReportSource() As Object
            Get
                Return mReporte
            End Get
            Set(ByVal value As Object)
                mReporte = DirectCast(value, ReportDocument)
                Exhibe()
            End Set
        End Property

        Private Sub Exhibe()
            Dim texto As New System.Text.StringBuilder
            If mReporte IsNot Nothing Then
                If TypeOf mReporte Is ReportClass Then
                    mHoja.Text = DirectCast(mReporte, ReportClass).ResourceName
                Else
                    mHoja.Text = mReporte.GetType.Name
                End If
                texto.Append("Reporte: ").Append(mHoja.Text)
                For Each campo As ParameterFieldDefinition In mReporte.DataDefinition.ParameterFields
                    texto.AppendLine().Append(campo.Name).Append(": ").Append(Convert.ToString(campo.Value))
                Next
                mRejilla.DataSource = mReporte.DataSource
            Else
                mHoja.Text = ""
                mRejilla.DataSource = Nothing
            End If
            mEncabezado.Text = texto.ToString
        End Sub

        ''' <summary>1 (page width) and 2 (whole page) fit the columns to the width; other values are a percentage of the text size.</summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            If zoomLevel <= 2 Then
                mRejilla.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                mRejilla.PerformLayout()
            Else
                mRejilla.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                mRejilla.Font = New Font(Me.Font.FontFamily, Me.Font.Size * zoomLevel / 100)
            End If
        End Sub
    End Class

    ''' <summary>The viewer's page area; its first control is the TabControl holding the page.</summary>
    Public Class PageView
        Inherits Control
    End Class

End Namespace
