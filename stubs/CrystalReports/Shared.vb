' Stand-in for the Crystal Reports runtime (shared types): the parameter field seen through a
' report class, the cache request and the type whose assembly holds the toolbox image.
Namespace CrystalDecisions.[Shared]

    Public Interface IParameterField
        ReadOnly Property Name() As String
        ReadOnly Property Value() As Object
    End Interface

    Public Class RequestContext
    End Class

    ''' <summary>
    ''' Named by the report components' ToolboxBitmap attribute; its assembly holds report.bmp.
    ''' </summary>
    Public Class ExportOptions
    End Class

End Namespace
