''' <summary>
''' Holds a data reader and a main chart, each set through a write-only property; setting the chart
''' also registers this object back on it.
''' </summary>
Public Class Charter_Resumenes
    Private GrafPrincipal As Charter_Grafico
    Private LectorDatos As ControlDatos

    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(value As ControlDatos)
            LectorDatos = value
        End Set
    End Property

    Public WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(value As Charter_Grafico)
            GrafPrincipal = value
            ' The chart passed in must not be Nothing, or this back-reference assignment throws.
            GrafPrincipal.AsignarResumenes = Me
        End Set
    End Property
End Class
