Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Visor_Graficos_DALVOLOR.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione el archivo a importar.
        '''</summary>
        Friend ReadOnly Property AbrirArchiv() As String
            Get
                Return ResourceManager.GetString("AbrirArchiv", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Atención.
        '''</summary>
        Friend ReadOnly Property Atencion() As String
            Get
                Return ResourceManager.GetString("Atencion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar la serie ?.
        '''</summary>
        Friend ReadOnly Property BorrarSerie() As String
            Get
                Return ResourceManager.GetString("BorrarSerie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar todas las series mostradas?.
        '''</summary>
        Friend ReadOnly Property BorrarTodasSeries() As String
            Get
                Return ResourceManager.GetString("BorrarTodasSeries", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar ?.
        '''</summary>
        Friend ReadOnly Property DeseaBorrar() As String
            Get
                Return ResourceManager.GetString("DeseaBorrar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar la(s) serie(s) elegida(s)?.
        '''</summary>
        Friend ReadOnly Property DeseaBorrar2() As String
            Get
                Return ResourceManager.GetString("DeseaBorrar2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falta el eje &apos;.
        '''</summary>
        Friend ReadOnly Property FaltaEje() As String
            Get
                Return ResourceManager.GetString("FaltaEje", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falta definir el &apos;.
        '''</summary>
        Friend ReadOnly Property FaltaResult() As String
            Get
                Return ResourceManager.GetString("FaltaResult", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falta definir el tipo de curva.
        '''</summary>
        Friend ReadOnly Property FaltaTipoCurva() As String
            Get
                Return ResourceManager.GetString("FaltaTipoCurva", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falta el &apos;.
        '''</summary>
        Friend ReadOnly Property FaltaTipoLinea() As String
            Get
                Return ResourceManager.GetString("FaltaTipoLinea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Falta el &apos;.
        '''</summary>
        Friend ReadOnly Property FaltaTipoPunto() As String
            Get
                Return ResourceManager.GetString("FaltaTipoPunto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to proyects (*.pry)|*.pry.
        '''</summary>
        Friend ReadOnly Property FilterProyect() As String
            Get
                Return ResourceManager.GetString("FilterProyect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to El formato del archivo es incorrecto.
        '''</summary>
        Friend ReadOnly Property FormatoArchoIncorr() As String
            Get
                Return ResourceManager.GetString("FormatoArchoIncorr", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione el formato para una nueva visualización de fechas..
        '''</summary>
        Friend ReadOnly Property FormatoFecha() As String
            Get
                Return ResourceManager.GetString("FormatoFecha", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to El formato seleccionado no corresponde con los datos. 
        '''Elija uno distinto.
        '''</summary>
        Friend ReadOnly Property FormatoFechaInc() As String
            Get
                Return ResourceManager.GetString("FormatoFechaInc", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Guardar....
        '''</summary>
        Friend ReadOnly Property Guardar() As String
            Get
                Return ResourceManager.GetString("Guardar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Guardar Proyecto.
        '''</summary>
        Friend ReadOnly Property GuardarProyecto() As String
            Get
                Return ResourceManager.GetString("GuardarProyecto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Lineas.
        '''</summary>
        Friend ReadOnly Property LineaL() As String
            Get
                Return ResourceManager.GetString("LineaL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Lineas puntuadas.
        '''</summary>
        Friend ReadOnly Property LineaP() As String
            Get
                Return ResourceManager.GetString("LineaP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Líneas rápidas.
        '''</summary>
        Friend ReadOnly Property LineaR() As String
            Get
                Return ResourceManager.GetString("LineaR", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Líneas rápidas puntuadas.
        '''</summary>
        Friend ReadOnly Property LineaRP() As String
            Get
                Return ResourceManager.GetString("LineaRP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Líneas rápidas puntuadas proporcionales.
        '''</summary>
        Friend ReadOnly Property LineaRPP() As String
            Get
                Return ResourceManager.GetString("LineaRPP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No hay más filas en la tabla.
        '''</summary>
        Friend ReadOnly Property NoBarrasResto() As String
            Get
                Return ResourceManager.GetString("NoBarrasResto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No se ha podido copiar la tabla.
        '''</summary>
        Friend ReadOnly Property NoCopiado() As String
            Get
                Return ResourceManager.GetString("NoCopiado", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Se requiere un nombre.
        '''</summary>
        Friend ReadOnly Property NombreRequerido() As String
            Get
                Return ResourceManager.GetString("NombreRequerido", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Archivo PNG (*.png)|*.png.
        '''</summary>
        Friend ReadOnly Property NomGuardImagen() As String
            Get
                Return ResourceManager.GetString("NomGuardImagen", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to archivo pmb (*.pmb)|*.pmb.
        '''</summary>
        Friend ReadOnly Property NomGuardPlantilla() As String
            Get
                Return ResourceManager.GetString("NomGuardPlantilla", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Archivo pry (*.pry)|*.pry.
        '''</summary>
        Friend ReadOnly Property NomGuardProyect() As String
            Get
                Return ResourceManager.GetString("NomGuardProyect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Ya existe una serie con ese nombre. Esta será reemplazada por la nueva.
        '''</summary>
        Friend ReadOnly Property NomSerRep() As String
            Get
                Return ResourceManager.GetString("NomSerRep", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No hay ninguna serie para editar. Se comienza una nueva.
        '''</summary>
        Friend ReadOnly Property NoSerieEditar() As String
            Get
                Return ResourceManager.GetString("NoSerieEditar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No hay series para exportar.
        '''</summary>
        Friend ReadOnly Property NoSeriesExportar() As String
            Get
                Return ResourceManager.GetString("NoSeriesExportar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hay observaciones incorrectas. Representación incorrecta.
        '''</summary>
        Friend ReadOnly Property ObserIncorr() As String
            Get
                Return ResourceManager.GetString("ObserIncorr", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Hay observaciones incorrectas. 
        '''Revíselas y reintente la representación.
        '''</summary>
        Friend ReadOnly Property ObserIncorr2() As String
            Get
                Return ResourceManager.GetString("ObserIncorr2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to El archivo indicado para exportar la plantilla debe ser distinto de la plantilla de partida.
        '''</summary>
        Friend ReadOnly Property PlantIncorr() As String
            Get
                Return ResourceManager.GetString("PlantIncorr", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Representando observaciones...
        '''</summary>
        Friend ReadOnly Property RepresentarObservados() As String
            Get
                Return ResourceManager.GetString("RepresentarObservados", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Resultados observados.
        '''</summary>
        Friend ReadOnly Property ResultObservados() As String
            Get
                Return ResourceManager.GetString("ResultObservados", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione el proyecto a importar.
        '''</summary>
        Friend ReadOnly Property SeleccionarProyect() As String
            Get
                Return ResourceManager.GetString("SeleccionarProyect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione o una nueva plantilla o el archivo de plantilla a editar.
        '''</summary>
        Friend ReadOnly Property SeleccionePlantilla() As String
            Get
                Return ResourceManager.GetString("SeleccionePlantilla", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tipo de línea.
        '''</summary>
        Friend ReadOnly Property TipoLinea() As String
            Get
                Return ResourceManager.GetString("TipoLinea", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Tipo de punto.
        '''</summary>
        Friend ReadOnly Property TipoPunto() As String
            Get
                Return ResourceManager.GetString("TipoPunto", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
