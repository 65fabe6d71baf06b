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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Caudecowin.Resources", GetType(Resources).Assembly)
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
        '''  Looks up a localized string similar to ¿Desea actualizar la base?.
        '''</summary>
        Friend ReadOnly Property ActualizarBD() As String
            Get
                Return ResourceManager.GetString("ActualizarBD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¡Atención!.
        '''</summary>
        Friend ReadOnly Property Atencion() As String
            Get
                Return ResourceManager.GetString("Atencion", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to La base de datos no es compatible con esta versión de Caudeco.
        '''Transfiéralo a una versión más reciente de Caudeco para actualizarlo y pueda ser usado.
        '''
        '''(El castigo por no entenderme es el muro).
        '''</summary>
        Friend ReadOnly Property BD_Incorrect() As String
            Get
                Return ResourceManager.GetString("BD_Incorrect", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar el HPU?&lt;H&gt;.
        '''</summary>
        Friend ReadOnly Property BorrarHPU() As String
            Get
                Return ResourceManager.GetString("BorrarHPU", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar la masa?.
        '''</summary>
        Friend ReadOnly Property BorrarHPUmasa() As String
            Get
                Return ResourceManager.GetString("BorrarHPUmasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar el HPU junto con las masas?.
        '''</summary>
        Friend ReadOnly Property BorrarHPUmasas() As String
            Get
                Return ResourceManager.GetString("BorrarHPUmasas", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea borrar los HPU?&lt;H&gt;.
        '''</summary>
        Friend ReadOnly Property BorrarHPUs() As String
            Get
                Return ResourceManager.GetString("BorrarHPUs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cargar Observados.
        '''</summary>
        Friend ReadOnly Property CargarObservados() As String
            Get
                Return ResourceManager.GetString("CargarObservados", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Caudal repetido en &lt;C&gt; .
        '''</summary>
        Friend ReadOnly Property CaudalDupli() As String
            Get
                Return ResourceManager.GetString("CaudalDupli", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Existe alguna celda en blanco.
        '''</summary>
        Friend ReadOnly Property CeldaBlanco() As String
            Get
                Return ResourceManager.GetString("CeldaBlanco", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to La celda &lt;N&gt; debe de contener un número.
        '''</summary>
        Friend ReadOnly Property ContenidoNumero() As String
            Get
                Return ResourceManager.GetString("ContenidoNumero", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Copiando a directorio temporal.
        '''</summary>
        Friend ReadOnly Property CopiarAdirectorio() As String
            Get
                Return ResourceManager.GetString("CopiarAdirectorio", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Copiando al archivo original.
        '''</summary>
        Friend ReadOnly Property CopiarArchivo() As String
            Get
                Return ResourceManager.GetString("CopiarArchivo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar el HPU indicado y la biomasa asociada?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUbiope() As String
            Get
                Return ResourceManager.GetString("EliminarHPUbiope", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar los HPU indicados y las biomasas asociadas?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUbiopes() As String
            Get
                Return ResourceManager.GetString("EliminarHPUbiopes", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar el HPU indicado y la especie?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUespecie() As String
            Get
                Return ResourceManager.GetString("EliminarHPUespecie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar los HPU indicados y las especies?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUespecies() As String
            Get
                Return ResourceManager.GetString("EliminarHPUespecies", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar el HPU indicado y la etapa?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUetapa() As String
            Get
                Return ResourceManager.GetString("EliminarHPUetapa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea eliminar los HPU indicados y las etapas?.
        '''</summary>
        Friend ReadOnly Property EliminarHPUetapas() As String
            Get
                Return ResourceManager.GetString("EliminarHPUetapas", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error con los valores indicados ..
        '''</summary>
        Friend ReadOnly Property ErrDatosMal() As String
            Get
                Return ResourceManager.GetString("ErrDatosMal", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Aparecen masas en el archivo que ya existen en la base de datos. Dichas masas no aparecerán activas y no tomarán parte de los cálculos las próximas veces.
        '''</summary>
        Friend ReadOnly Property ErrorArchivo() As String
            Get
                Return ResourceManager.GetString("ErrorArchivo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No existe la base de datos.
        '''</summary>
        Friend ReadOnly Property ErrorBD() As String
            Get
                Return ResourceManager.GetString("ErrorBD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Desea continuar?.
        '''</summary>
        Friend ReadOnly Property ErrorContinuar() As String
            Get
                Return ResourceManager.GetString("ErrorContinuar", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No existe la biomasa seleccionada.
        '''</summary>
        Friend ReadOnly Property ErrorCurvaBiop() As String
            Get
                Return ResourceManager.GetString("ErrorCurvaBiop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No existe el HPU seleccionado.
        '''</summary>
        Friend ReadOnly Property ErrorCurvaHpu() As String
            Get
                Return ResourceManager.GetString("ErrorCurvaHpu", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Algún dato incorrecto.
        '''</summary>
        Friend ReadOnly Property ErrorDatos() As String
            Get
                Return ResourceManager.GetString("ErrorDatos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No existe la masa con el código seleccionado o bien el HPU no fue calculado aún.
        '''</summary>
        Friend ReadOnly Property ErrorFaltaMasa() As String
            Get
                Return ResourceManager.GetString("ErrorFaltaMasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to La relación entre tablas no es correcta.
        '''</summary>
        Friend ReadOnly Property ErrorTablas() As String
            Get
                Return ResourceManager.GetString("ErrorTablas", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Escenario económico por defecto&lt;H&gt;.
        '''</summary>
        Friend ReadOnly Property EscenarioDefecto() As String
            Get
                Return ResourceManager.GetString("EscenarioDefecto", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué especie es?.
        '''</summary>
        Friend ReadOnly Property Etiqueta1() As String
            Get
                Return ResourceManager.GetString("Etiqueta1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué etapa?.
        '''</summary>
        Friend ReadOnly Property Etiqueta2() As String
            Get
                Return ResourceManager.GetString("Etiqueta2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué fracción de biomasa?.
        '''</summary>
        Friend ReadOnly Property Etiqueta3() As String
            Get
                Return ResourceManager.GetString("Etiqueta3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué peso?.
        '''</summary>
        Friend ReadOnly Property Etiqueta4() As String
            Get
                Return ResourceManager.GetString("Etiqueta4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué % de hembras?.
        '''</summary>
        Friend ReadOnly Property Etiqueta5() As String
            Get
                Return ResourceManager.GetString("Etiqueta5", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Qué mes?.
        '''</summary>
        Friend ReadOnly Property Etiqueta6() As String
            Get
                Return ResourceManager.GetString("Etiqueta6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Documentos de Caudeco (*.xml)|*.xml.
        '''</summary>
        Friend ReadOnly Property FilterArchivo() As String
            Get
                Return ResourceManager.GetString("FilterArchivo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Biomasa.
        '''</summary>
        Friend ReadOnly Property HeaderBiop() As String
            Get
                Return ResourceManager.GetString("HeaderBiop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Especie.
        '''</summary>
        Friend ReadOnly Property HeaderEspecie() As String
            Get
                Return ResourceManager.GetString("HeaderEspecie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Etapa.
        '''</summary>
        Friend ReadOnly Property HeaderEtapa() As String
            Get
                Return ResourceManager.GetString("HeaderEtapa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Masa.
        '''</summary>
        Friend ReadOnly Property HeaderMasa() As String
            Get
                Return ResourceManager.GetString("HeaderMasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nombre.
        '''</summary>
        Friend ReadOnly Property HeaderNomMasa() As String
            Get
                Return ResourceManager.GetString("HeaderNomMasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ID repetido en &lt;N&gt;.
        '''</summary>
        Friend ReadOnly Property HPUDupli() As String
            Get
                Return ResourceManager.GetString("HPUDupli", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Indique un escenario económico.
        '''</summary>
        Friend ReadOnly Property IndicarEscenario() As String
            Get
                Return ResourceManager.GetString("IndicarEscenario", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Longitud del Código único distintos de 10 caracteres.
        '''</summary>
        Friend ReadOnly Property LongMasa() As String
            Get
                Return ResourceManager.GetString("LongMasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Masas duplicadas.
        '''</summary>
        Friend ReadOnly Property MasasDuplicadas() As String
            Get
                Return ResourceManager.GetString("MasasDuplicadas", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Enero.
        '''</summary>
        Friend ReadOnly Property Mes1() As String
            Get
                Return ResourceManager.GetString("Mes1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Octubre.
        '''</summary>
        Friend ReadOnly Property Mes10() As String
            Get
                Return ResourceManager.GetString("Mes10", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Noviembre.
        '''</summary>
        Friend ReadOnly Property Mes11() As String
            Get
                Return ResourceManager.GetString("Mes11", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Diciembre.
        '''</summary>
        Friend ReadOnly Property Mes12() As String
            Get
                Return ResourceManager.GetString("Mes12", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Febrero.
        '''</summary>
        Friend ReadOnly Property Mes2() As String
            Get
                Return ResourceManager.GetString("Mes2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Marzo.
        '''</summary>
        Friend ReadOnly Property Mes3() As String
            Get
                Return ResourceManager.GetString("Mes3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Abril.
        '''</summary>
        Friend ReadOnly Property Mes4() As String
            Get
                Return ResourceManager.GetString("Mes4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Mayo.
        '''</summary>
        Friend ReadOnly Property Mes5() As String
            Get
                Return ResourceManager.GetString("Mes5", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Junio.
        '''</summary>
        Friend ReadOnly Property Mes6() As String
            Get
                Return ResourceManager.GetString("Mes6", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Julio.
        '''</summary>
        Friend ReadOnly Property Mes7() As String
            Get
                Return ResourceManager.GetString("Mes7", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Agosto.
        '''</summary>
        Friend ReadOnly Property Mes8() As String
            Get
                Return ResourceManager.GetString("Mes8", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Septiembre.
        '''</summary>
        Friend ReadOnly Property Mes9() As String
            Get
                Return ResourceManager.GetString("Mes9", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No existe el archivo del proyecto.
        '''</summary>
        Friend ReadOnly Property noarchivoProy() As String
            Get
                Return ResourceManager.GetString("noarchivoProy", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Aún no hay ningún caudeco válido.
        '''</summary>
        Friend ReadOnly Property NoCaudeco() As String
            Get
                Return ResourceManager.GetString("NoCaudeco", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Antes debe de existir algún charter.
        '''</summary>
        Friend ReadOnly Property NoCharter() As String
            Get
                Return ResourceManager.GetString("NoCharter", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Debe existir algún HPU generado.
        '''</summary>
        Friend ReadOnly Property NoHPU() As String
            Get
                Return ResourceManager.GetString("NoHPU", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nombre.
        '''</summary>
        Friend ReadOnly Property NomBiop() As String
            Get
                Return ResourceManager.GetString("NomBiop", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nombre Especie.
        '''</summary>
        Friend ReadOnly Property NombreEspecie() As String
            Get
                Return ResourceManager.GetString("NombreEspecie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nombre etapa.
        '''</summary>
        Friend ReadOnly Property NombreEtapa() As String
            Get
                Return ResourceManager.GetString("NombreEtapa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Nombre.
        '''</summary>
        Friend ReadOnly Property NomHPU() As String
            Get
                Return ResourceManager.GetString("NomHPU", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Obsevados.
        '''</summary>
        Friend ReadOnly Property NomObservaddos() As String
            Get
                Return ResourceManager.GetString("NomObservaddos", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Peso Kg.
        '''</summary>
        Friend ReadOnly Property PesoEspecie() As String
            Get
                Return ResourceManager.GetString("PesoEspecie", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Peso Kg.
        '''</summary>
        Friend ReadOnly Property PesoEtapa() As String
            Get
                Return ResourceManager.GetString("PesoEtapa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Peso kg.
        '''</summary>
        Friend ReadOnly Property PesoMasa() As String
            Get
                Return ResourceManager.GetString("PesoMasa", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to No se puede acceder al archivo .
        '''</summary>
        Friend ReadOnly Property Probl_Acc_Archivo() As String
            Get
                Return ResourceManager.GetString("Probl_Acc_Archivo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Reemplazar.
        '''</summary>
        Friend ReadOnly Property Reemplazar_Titulo() As String
            Get
                Return ResourceManager.GetString("Reemplazar_Titulo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to ¿Quieres reemplazar el anterior archivo del proyecto?.
        '''</summary>
        Friend ReadOnly Property ReemplazarArchivo() As String
            Get
                Return ResourceManager.GetString("ReemplazarArchivo", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione un archivo de Caudeco....
        '''</summary>
        Friend ReadOnly Property SelecArcDe() As String
            Get
                Return ResourceManager.GetString("SelecArcDe", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione un archvio de Caudeco o bien con la lista de masas a observar.
        '''</summary>
        Friend ReadOnly Property SelecArcObs() As String
            Get
                Return ResourceManager.GetString("SelecArcObs", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Seleccione un proyecto.
        '''</summary>
        Friend ReadOnly Property SeleccionProy() As String
            Get
                Return ResourceManager.GetString("SeleccionProy", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
