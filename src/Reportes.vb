' Report classes that frmCba_ImpReportes shows, in the style of DatosReportes.vb. Each
' Parameter_ property reads by position, in the order the parameters are written here.

''' <summary>
''' Reporte cyrCuentas3.rpt: catálogo de cuentas contables, CntCat (reporte 1).
''' </summary>
Public Class cyrCuentas3
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Short file name of the report layout carried inside the assembly. The setter discards every
    ''' assignment, so the value stays fixed for the life of the object no matter what a caller
    ''' writes.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Has to match the .rpt file name exactly; the same name appears again after the
            ' AlviRel prefix in FullResourceName below, so renaming the report means changing both
            ' strings together.
            Return "cyrCuentas3.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Returning True tells the ReportClass base to load the layout from the embedded resource
    ''' named by FullResourceName, rather than expecting a path to a loose .rpt file.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True. The setter below ignores writes, so callers cannot switch this report
            ' over to another way of loading.
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Full manifest resource name used to find the embedded layout: the AlviRel prefix, a dot, and
    ''' the same file name that ResourceName returns.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' If this string does not match a resource embedded in the assembly, nothing fails
            ' when the object is built; the failure shows up when the report is first loaded or
            ' shown.
            Return "AlviRel.cyrCuentas3.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Adds no setup of its own. The base ReportClass constructor runs, and the layout is then
    ''' located through the resource properties above.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The two attributes hide this property from the designer property grid and keep it out of
    ''' designer-generated code. It is reached only from code that fills the parameter before
    ''' showing the report.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            ' Every report class in this file puts the company-name parameter at position 0. For
            ' this catalogue report it is the only parameter exposed, so the .rpt must define it
            ' first.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrBancos.rpt: cuentas bancarias, vwBco (reporte 2).
''' </summary>
Public Class cyrBancos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed short resource name for the bank-accounts layout; any assignment is dropped by the
    ''' empty setter.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrBancos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Same fixed True as the other report classes, so the base loads this layout from the assembly
    ''' resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Must agree with ResourceName above: prefix AlviRel plus cyrBancos.rpt. A mismatch only shows
    ''' up when the report is loaded.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrBancos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Only chains to the base constructor; the resource properties above tell the base which
    ''' layout to load.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Designer-hidden accessor; code sets the company name through it before the report is shown.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 0 is the only position this report exposes, so any other parameters the layout
            ' might define are not reachable through this class.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrLibros.rpt: movimientos en libros de frmCba_AltMovLib (reporte 3, chkRep sin marcar).
''' </summary>
Public Class cyrLibros
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Name of the first of the two movements-in-books layouts. Its twin, cyrLibros2 further down,
    ''' exposes exactly the same parameter positions.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrLibros.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base reads the layout from the embedded resource and not from disk.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus file name. Keep it aligned with ResourceName when copying this class to make a
    ''' new report.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrLibros.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only; nothing is cached here, so each new instance loads its own copy of
    ''' the report definition.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Position 0, the company name, is shared by all reports in this file, so one routine can set
    ''' it the same way whatever report was chosen.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1 is the heading text. Reports that define only the company name at position 0 have
    ''' no index 1, so code that sets this parameter has to know it is dealing with this class or
    ''' one that shares the layout.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 1 here is the heading, but in cyrSaldos the same index is the bank number.
            ' Positions mean something different in each report, so they cannot be reused across
            ' report types.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Position 2, the month. cyrCba2 and cyrCba2x use the same first three positions (company,
    ''' heading, month), so they can be filled the same way up to this index.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            ' Reading index 2 assumes the layout defines at least three parameters in this order;
            ' if the order in the .rpt changes, the value lands in the wrong field without any
            ' error.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Position 3, the opening balance. Only the books-style reports in this file define positions
    ''' 3 and 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoInicial() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 3 follows the month. If a parameter were inserted earlier in the .rpt, this
            ' accessor would point at the month or the heading instead.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Position 4, the closing balance, is the last one this report exposes. The five positions run
    ''' 0 to 4 without gaps.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoFinal() As CrystalDecisions.Shared.IParameterField
        Get
            ' Highest index read by this class; a layout with fewer than five parameters makes
            ' this accessor fail when it is used.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrSaldos.rpt: saldos de frmCba_Saldos (reporte 4).
''' </summary>
Public Class cyrSaldos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the balances layout; the empty setter keeps it constant.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrSaldos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base loads the report from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Must equal AlviRel plus the name in ResourceName or the layout cannot be found at load time.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrSaldos.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base constructor only; no parameters are set here, so callers fill them afterwards through
    ''' the accessors below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at position 0, as in every other class here.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1 in this report is the bank number, unlike the books reports, where position 1 is
    ''' the heading. Code filling parameters by index must branch on the report type.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NumBco() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 1 with no heading parameter before it, so this report's layout order runs
            ' company, bank number, currency.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Position 2, the currency value, is the last of three parameters.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mon() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 2 here is the currency, while in the books and movement reports the same index
            ' is the month.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrCba2.rpt: movimientos de un tipo, de frmCba_RepConcBanc y frmCba_RepMovConc (reporte 7, chkRep marcado).
''' </summary>
Public Class cyrCba2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Layout used when the check box is marked; cyrCba2x below is the unmarked variant with the
    ''' same three parameter positions.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrCba2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the layout is read from the assembly resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus file name. The x suffix on the sibling class changes only these names, not the
    ''' parameter layout.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrCba2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Nothing beyond base construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at index 0, set the same way as in the other reports.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1 is the heading, matching the books reports.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            ' Same index as Parameter_Encabezado in cyrLibros, so one heading value can be
            ' assigned by the same position in both report families.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Month at position 2 is the last parameter this report exposes; there are no balance
    ''' parameters at 3 or 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 2 is the highest read here. Code shared with the books reports must not touch
            ' indices 3 or 4 on this class, because it has no accessors for them.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrCba2x.rpt: movimientos de un tipo, de frmCba_RepConcBanc y frmCba_RepMovConc (reporte 9, chkRep sin marcar).
''' </summary>
Public Class cyrCba2x
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Unmarked-check-box variant of cyrCba2. Only the resource names differ between the two
    ''' classes.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrCba2x.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, as in its sibling, so the base loads from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Resource lookup name. Because it differs from cyrCba2 only by the x, a typo here loads the
    ''' wrong variant or none at all.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrCba2x.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at position 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Heading at position 1, same as cyrCba2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Month at position 2; the three positions are identical to cyrCba2, so either class can be
    ''' filled by the same code.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last index exposed by this variant.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrLibros2.rpt: movimientos en libros de frmCba_AltMovLib (reporte 10, chkRep marcado).
''' </summary>
Public Class cyrLibros2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Marked-check-box twin of cyrLibros, with the same five parameter positions.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrLibros2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the layout comes from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrLibros2.rpt; only this name and ResourceName tell the two books layouts
    ''' apart.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrLibros2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Position 0, company name.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1, heading, the same as in cyrLibros.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Position 2, month.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Position 3, opening balance, at the same index as in cyrLibros, so a balance computed once
    ''' can be assigned to either variant by this index.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoInicial() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Position 4, closing balance, the last parameter.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoFinal() As CrystalDecisions.Shared.IParameterField
        Get
            ' Highest index for this class. Reading it needs the layout to define all five
            ' parameters in this order.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrLibrosParEnConc.rpt: partidas de libros en conciliación de frmCba_ManLibParConc (reporte 12, chkRep sin marcar).
''' </summary>
Public Class cyrLibrosParEnConc
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Layout for items in reconciliation when the check box is unmarked; cyrLibrosParEnConc2 is
    ''' the marked twin.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrLibrosParEnConc.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base loads from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Lookup name built from the AlviRel prefix and the file name; it has to match the embedded
    ''' resource exactly.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrLibrosParEnConc.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at position 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Heading at position 1. The whole five-position layout repeats that of cyrLibros.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Month at position 2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Opening balance at position 3.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoInicial() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Closing balance at position 4; indices 0 to 4 are all used, with no gap.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoFinal() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last index read; a layout with fewer parameters fails here when the accessor is
            ' used.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrLibrosParEnConc2.rpt: partidas de libros en conciliación de frmCba_ManLibParConc (reporte 13, chkRep marcado).
''' </summary>
Public Class cyrLibrosParEnConc2
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Marked-check-box variant of the reconciliation-items layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrLibrosParEnConc2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the report is read from the assembly resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Differs from cyrLibrosParEnConc only by the trailing 2 in the file name.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrLibrosParEnConc2.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at position 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Heading at position 1.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Encabezado() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Month at position 2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Mes() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Opening balance at position 3, as in the other books-style layouts.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoInicial() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Closing balance at position 4.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SaldoFinal() As CrystalDecisions.Shared.IParameterField
        Get
            ' Highest index; all five positions must exist in the .rpt in this order.
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrIdentDep.rpt: identificación de depósitos de frmCba_IdeDep (reporte 14).
''' </summary>
Public Class cyrIdentDep
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the deposit-identification layout, the class here with by far the most
    ''' parameters.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrIdentDep.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base loads this layout from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrIdentDep.rpt; it must match the embedded resource.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrIdentDep.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only; all 24 parameters are left for the caller to fill.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Position 0 holds the company name, as in every report in this file.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1 holds the filter text. Unlike the books reports, this report has no heading or
    ''' month parameter after the company name.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Filtros() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Positions 2 and 3 hold IvaZf and IvaInt, and positions 4 and 5 hold fIvaZf and fIvaInt, in
    ''' that order.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IvaZf() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    ''' <summary>
    ''' Index 3 directly follows IvaZf at 2; the two rate parameters sit side by side.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IvaInt() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    ''' <summary>
    ''' Index 4 starts the pair prefixed with f, which mirrors positions 2 and 3 in the same order:
    ''' Zf first, then Int.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_fIvaZf() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    ''' <summary>
    ''' Index 5 is the last of the four tax parameters; the numbered groups start right after it.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_fIvaInt() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    ''' <summary>
    ''' Nom01 through Nom09 occupy positions 6 to 14, so Nom0k is at index 5 plus k; for example,
    ''' Nom03 is at 5 + 3 = 8.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom01() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    ''' <summary>
    ''' Nom02 at index 7 = 5 + 2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom02() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    ''' <summary>
    ''' Nom03 at index 8.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom03() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    ''' <summary>
    ''' Nom04 at index 9.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom04() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    ''' <summary>
    ''' Nom05 at index 10 = 5 + 5.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom05() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    ''' <summary>
    ''' Nom06 at index 11.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom06() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    ''' <summary>
    ''' Nom07 at index 12.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom07() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    ''' <summary>
    ''' Nom08 at index 13.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom08() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

    ''' <summary>
    ''' Nom09 at index 14 is the last of the Nom group; adding a tenth would shift every Imp
    ''' position by one.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Nom09() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property

    ''' <summary>
    ''' Imp01 through Imp09 occupy positions 15 to 23, so Imp0k is at index 14 plus k; for example,
    ''' Imp03 is at 14 + 3 = 17. Nom0k and Imp0k with the same k are always 9 positions apart.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp01() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property

    ''' <summary>
    ''' Imp02 at index 16 = 14 + 2.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp02() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property

    ''' <summary>
    ''' Imp03 at index 17.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp03() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property

    ''' <summary>
    ''' Imp04 at index 18.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp04() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property

    ''' <summary>
    ''' Imp05 at index 19, nine positions after Nom05 at 10.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp05() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property

    ''' <summary>
    ''' Imp06 at index 20.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp06() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property

    ''' <summary>
    ''' Imp07 at index 21.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp07() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property

    ''' <summary>
    ''' Imp08 at index 22.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp08() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(22)
        End Get
    End Property

    ''' <summary>
    ''' Imp09 at index 23 is the last of the 24 parameters; the layout must define all of them in
    ''' this exact order.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Imp09() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(23)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrTc.rpt: tipos de cambio, CbaTc (reporte 15).
''' </summary>
Public Class cyrTc
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the exchange-rate layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrTc.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the layout loads from the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrTc.rpt.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrTc.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The company name at position 0 is the only parameter this report exposes.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrClientes.rpt: clientes de frmCba_ConCli (reporte 16).
''' </summary>
Public Class cyrClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the clients layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrClientes.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, as for every report in this file.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrClientes.rpt; it must match the embedded resource.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrClientes.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Only the company name, at position 0, is exposed for this report.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrIvaPorPagar.rpt: IVA por pagar de frmCba_AltIvaAcr (reporte 17).
''' </summary>
Public Class cyrIvaPorPagar
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the VAT-payable layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrIvaPorPagar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base reads the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrIvaPorPagar.rpt.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrIvaPorPagar.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The company name at position 0 is the single accessor; this report exposes none of the tax
    ''' parameters that cyrIdentDep has.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrRepSeguridad.rpt: bitácora de seguridad, CbaSeguridad entre dos fechas (reporte 90).
''' </summary>
Public Class cyrRepSeguridad
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the security-log layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrRepSeguridad.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the layout loads from the assembly resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrRepSeguridad.rpt.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrRepSeguridad.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Company name at position 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Position 1 takes the date-range text. In this report, index 1 means neither a heading nor a
    ''' bank number, which again shows that positions are defined per report.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_RangoFechas() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 1 is the last parameter here; the .rpt must list the company name first and
            ' the date range second.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

End Class

''' <summary>
''' Reporte cyrRepUsuarios.rpt: usuarios de la bitácora de seguridad, CbaSeguridad (reporte 91).
''' </summary>
Public Class cyrRepUsuarios
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Fixed name for the log-users layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "cyrRepUsuarios.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' True, so the base reads the embedded resource.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Prefix plus cyrRepUsuarios.rpt; it must match the embedded name.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "AlviRel.cyrRepUsuarios.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Base construction only.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The company name at position 0 is the only parameter exposed, unlike the security-log
    ''' report, which also takes a date range.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NombreEmpresa() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

End Class
