' Stand-in for the Crystal Reports runtime (report engine): a report keeps the rows and the
' parameter values the program hands it, so the stand-in viewer can show them and a test can
' read them back. There is no report layout (.rpt) and no rendering.
Imports System.Collections.ObjectModel
Imports System.Data

Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' A report: the table given to SetDataSource and the values given to SetParameterValue.
    ''' Its parameter fields are the ones the report class declares through its Parameter_...
    ''' properties (of type IParameterField), in the order they are written; its sections are its
    ''' properties of type Section. A value for a parameter the report does not declare is refused.
    ''' </summary>
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private mTabla As DataTable
        Private mValores As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private mDataDefinition As New DataDefinition
        Private mReportDefinition As New ReportDefinition

        Public Sub New()
            MyBase.New()
            Dim propiedades As New List(Of System.Reflection.PropertyInfo)(Me.GetType.GetProperties())
            ' Metadata order is the order the properties are written in the class.
            propiedades.Sort(Function(a, b) a.MetadataToken.CompareTo(b.MetadataToken))
            For Each p As System.Reflection.PropertyInfo In propiedades
                If p.PropertyType Is GetType(CrystalDecisions.Shared.IParameterField) AndAlso p.Name.StartsWith("Parameter_") Then
                    mDataDefinition.ParameterFields.Add(New ParameterFieldDefinition(p.Name.Substring(10)))
                ElseIf p.PropertyType Is GetType(Section) Then
                    mReportDefinition.Sections.Add(New Section)
                End If
            Next
        End Sub

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return mDataDefinition
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return mReportDefinition
            End Get
        End Property

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            mTabla = dataTable
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Dim campo As ParameterFieldDefinition = mDataDefinition.ParameterFields(name)
            If campo Is Nothing Then
                Throw New ArgumentException("El reporte " & Me.GetType.Name & " no tiene el parámetro " & name, "name")
            End If
            campo.Valor = val
            mValores(campo.Name) = val
        End Sub

        ''' <summary>The table last handed to SetDataSource (Nothing before).</summary>
        Public ReadOnly Property DataSource() As DataTable
            Get
                Return mTabla
            End Get
        End Property

        ''' <summary>Parameter name to the value last handed to SetParameterValue.</summary>
        Public ReadOnly Property ParameterValues() As IDictionary(Of String, Object)
            Get
                Return New ReadOnlyDictionary(Of String, Object)(mValores)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Base of the program's typed report classes, which override these three properties.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName() As String
        Public Overridable Property NewGenerator() As Boolean
        Public Overridable Property FullResourceName() As String
    End Class

    Public Class DataDefinition
        Private mCampos As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields() As ParameterFieldDefinitions
            Get
                Return mCampos
            End Get
        End Property
    End Class

    ''' <summary>The report's parameter fields, by position or by name (Nothing when absent).</summary>
    Public Class ParameterFieldDefinitions
        Inherits Collection(Of ParameterFieldDefinition)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                For Each campo As ParameterFieldDefinition In Me
                    If String.Equals(campo.Name, name, StringComparison.OrdinalIgnoreCase) Then Return campo
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField

        Private mNombre As String
        Friend Valor As Object

        Public Sub New(ByVal name As String)
            mNombre = name
        End Sub

        Public ReadOnly Property Name() As String Implements CrystalDecisions.Shared.IParameterField.Name
            Get
                Return mNombre
            End Get
        End Property

        Public ReadOnly Property Value() As Object Implements CrystalDecisions.Shared.IParameterField.Value
            Get
                Return Valor
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Private mSecciones As New Collection(Of Section)

        Public ReadOnly Property Sections() As Collection(Of Section)
            Get
                Return mSecciones
            End Get
        End Property
    End Class

    Public Class Section
    End Class

End Namespace
