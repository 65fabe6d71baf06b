' Form that redraws the main chart or opens a summary table for a chosen date set and grouping,
' and that also builds an Excel pivot-chart workbook from quality CSV files. AsignarDatos and
' AsignarGrafico must be set before Charter_Analisis_Load runs, because loading and both buttons
' read those two objects. The pivot path starts in BT_GenerarGD_Click and goes through
' CrearBDnuevoGD, then BDObservados, then CrearExcel; CrearBDnuevoGD and BDObservados both load
' CSV rows into the Access table through EscribeBD. All of these methods share the folder in
' rutaGD_gescal and the database editor in mcBDA.
Imports Microsoft.Office.Interop
Public Class Charter_Analisis
    Private GrafPrincipal As Charter_Grafico
    Private LectorDatos As ControlDatos

    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(ByVal value As ControlDatos)
            LectorDatos = value
        End Set
    End Property
    ''' <summary>
    ''' Setting the chart also registers this form on it through AsignarAnalisis, so the chart and
    ''' the form hold references to each other.
    ''' </summary>
    Public WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(ByVal value As Charter_Grafico)
            GrafPrincipal = value
            GrafPrincipal.AsignarAnalisis = Me
        End Set
    End Property

    ''' <summary>
    ''' Fills CB_Fechas from DameTitulosAcumula and selects the first date and the first grouping.
    ''' At least one title is needed, because setting SelectedIndex to 0 on an empty list raises an
    ''' exception.
    ''' </summary>
    Public Sub Charter_Analisis_Load()
        Me.CB_Fechas.Items.Clear()
        Dim N_Fechas As Integer = 0
        N_Fechas = LectorDatos.DameTitulosAcumula.Length
        For i = 0 To N_Fechas - 1
            CB_Fechas.Items.Add(LectorDatos.DameTitulosAcumula(i))
        Next
        Me.CB_Fechas.SelectedIndex = 0
        Me.CB_Agrupac.SelectedIndex = 0
        ' The flag is cleared once the GESCAL group is shown, so it only affects the load that
        ' follows setting it; the group stays visible afterwards.
        If FromDALVOLOR Then
            Me.GB_Gescal.Visible = True
            Me.FromDALVOLOR = False
        End If
    End Sub

    Private Sub BT_Mostrar_Click(sender As Object, e As EventArgs) Handles BT_Mostrar.Click
        ' Both buttons stop here when the chart has no series, since CrearNuevoGraf needs
        ' something to rebuild from.
        If GrafPrincipal.Chart1.Series.Count = 0 Then
            MsgBox("No hay series representadas.")
        Else

            GrafPrincipal.CrearNuevoGraf(CB_Fechas.SelectedIndex, CB_Agrupac.SelectedIndex)
        End If
    End Sub

    Private Sub BT_Tabla_Click(sender As Object, e As EventArgs) Handles BT_Tabla.Click
        If GrafPrincipal.Chart1.Series.Count = 0 Then
            MsgBox("No hay series representadas.")
        Else
            GrafPrincipal.CrearNuevoGraf(CB_Fechas.SelectedIndex, CB_Agrupac.SelectedIndex)
            Dim FrmTabla As New TablaResumen
            FrmTabla.AsignarGrafico = GrafPrincipal
            ' The reader's CodFecha is passed only when both combos sit on their first entries.
            ' Any other combination, for example date index 2 with grouping 0, passes 0.
            If CB_Fechas.SelectedIndex = 0 And CB_Agrupac.SelectedIndex = 0 Then
                FrmTabla.CodigoFecha = LectorDatos.CodFecha
            Else
                FrmTabla.CodigoFecha = 0
            End If
            FrmTabla.Show()
        End If
    End Sub

#Region "GESCAL"
    ''' <summary>
    ''' The caller sets FromDALVOLOR before loading; rutaGD_gescal is the folder that holds
    ''' gdgescal.xls, gdgescal.mdb, calidad.csv and the observed file.
    ''' </summary>
    Public FromDALVOLOR As Boolean = False
    Public rutaGD_gescal As String = ""
    Private Sub BT_GenerarGD_Click(sender As Object, e As EventArgs) Handles BT_GenerarGD.Click
        Dim nuevo As Boolean = False
        ' Trailing backslashes are stripped so each "\name" appended later gives a single
        ' separator, e.g. "C:\gd\" becomes "C:\gd\gdgescal.xls".
        rutaGD_gescal = rutaGD_gescal.TrimEnd("\")

        ' An existing workbook makes the user choose: Yes rebuilds everything, No only refreshes
        ' the database. With no workbook, a rebuild is forced.
        If System.IO.File.Exists(rutaGD_gescal & "\gdgescal.xls") Then
            Dim respuesta As Integer = MsgBox("¿Desea crear un nuevo gráfico dinámico? Si pulsa en 'Sí', se creará uno nuevo, si por el contrario pulsa en 'No', se actualizará.", MsgBoxStyle.YesNo)

            If respuesta = MsgBoxResult.Yes Then
                nuevo = True
            Else
                nuevo = False
            End If
        Else
            nuevo = True
        End If


        If nuevo Then
            Try
                ' A failed workbook delete aborts the run, while an error deleting the mdb is
                ' ignored; CrearBDnuevoGD reports it when its copy fails.
                If System.IO.File.Exists(rutaGD_gescal & "\gdgescal.xls") Then
                    System.IO.File.Delete(rutaGD_gescal & "\gdgescal.xls")
                End If
            Catch ex As Exception
                MsgBox("Se ha producido un error. Posiblemente el Excel con el Gráfico Dinámico esté abierto. Cierrelo y vuelva a intentarlo.", MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Try
                System.IO.File.Delete(rutaGD_gescal & "\gdgescal.mdb")
            Catch ex As Exception
            End Try
            ' The button is disabled during the run to block a second click, and its caption shows
            ' the current stage.
            BT_GenerarGD.Enabled = False
            Application.DoEvents()
            BT_GenerarGD.Text = "Insertando en BD..."
            If Not CrearBDnuevoGD(True) Then
                BT_GenerarGD.Text = "Generar Gráfico Dinámico"
                BT_GenerarGD.Enabled = True
                Exit Sub
            End If
            BT_GenerarGD.Text = "Insert. Observados..."
            If Not BDObservados() Then
                BT_GenerarGD.Text = "Generar Gráfico Dinámico"
                BT_GenerarGD.Enabled = True
                Exit Sub
            End If
            BT_GenerarGD.Text = "Creando Excel..."
            ' The result of CrearExcel is not checked, so the button is restored whether or not
            ' the workbook was built.
            CrearExcel()

            BT_GenerarGD.Text = "Generar Gráfico Dinámico"
            BT_GenerarGD.Enabled = True

        Else
            ' Update mode needs the existing mdb. It only reloads simulated data: observed data is
            ' not asked for again and the workbook is not rebuilt.
            If Not System.IO.File.Exists(rutaGD_gescal & "\gdgescal.mdb") Then
                MsgBox("No existe la base de datos gdgescal.mdb, no se puede actualizar.")
                Exit Sub
            End If
            BT_GenerarGD.Enabled = False
            Application.DoEvents()
            BT_GenerarGD.Text = "Insertando en BD..."
            If Not CrearBDnuevoGD(False) Then
                BT_GenerarGD.Text = "Generar Gráfico Dinámico"
                BT_GenerarGD.Enabled = True
                Exit Sub
            End If
            MsgBox("Se han actualizado los datos. Debe ejecutar la macro de actualización (o pulsar en el botón de Actualizar Todo) en su excel para que sean visibles.")
            BT_GenerarGD.Text = "Generar Gráfico Dinámico"
            BT_GenerarGD.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' For a new run, the template gdgescal0.mdb is copied from the startup folder. File.Copy does
    ''' not overwrite, which is why the caller deletes the old mdb first. An empty label, which is
    ''' also what Cancel returns, falls back to "Simulado". The result is that of EscribeBD.
    ''' </summary>
    Function CrearBDnuevoGD(Optional nuevo As Boolean = True) As Boolean
        Dim resultado As Boolean = False
        If nuevo Then
            Try
                System.IO.File.Copy(Application.StartupPath & "\gdgescal0.mdb", rutaGD_gescal & "\gdgescal.mdb")
            Catch ex As Exception
                MsgBox("Ha habido un error durante el proceso. Puede deberse a que el archivo gdgescal.mdb esté abierto o que no exista el archivo original gdgescal0.mdb en el directorio de Aquatool.", MsgBoxStyle.Critical)
                Return False
            End Try
        End If

        'Vamos a pedir la entrada de calidad lo primero, ya que no depende de un mapa de parámetros
        Dim etiqueta As String = ""
        etiqueta = InputBox("Indique la etiqueta para los resultados de la simulación:", "Etiqueta simulados", "Simulado")
        If etiqueta = "" Then etiqueta = "Simulado"
        If Not EscribeBD(rutaGD_gescal & "\calidad.csv", etiqueta) Then
        Else
            resultado = True
        End If

        Return resultado
    End Function

    Friend mcBDA As EditorBDA
    ''' <summary>
    ''' Loads one CSV into Calidad under the label eti. Rows already stored under that label are
    ''' deleted first, so rerunning with the same label replaces them instead of duplicating them.
    ''' Single quotes in the label are doubled for SQL. The SELECT is only used to get an empty
    ''' table with Calidad's schema.
    ''' </summary>
    Function EscribeBD(fileCal As String, eti As String) As Boolean
        Dim resultado As Boolean = False
        mcBDA = New EditorBDA(rutaGD_gescal & "\gdgescal.mdb", 1)
        mcBDA.AbrirBDA()
        mcBDA.InserSQL("DELETE Calidad.*, Calidad.Tipo FROM Calidad WHERE (((Calidad.Tipo)='" & Replace(eti, "'", "''") & "'));")
        mcBDA.CerrarBDA()

        Dim dsCalidad2 As New DataSet
        mcBDA.AbrirBDA()
        dsCalidad2 = mcBDA.dtsetConsultaBD("SELECT Calidad.* FROM Calidad", "Calidad")
        mcBDA.CerrarBDA()
        dsCalidad2.Tables("Calidad").Rows.Clear()

        Dim texto As String = My.Computer.FileSystem.ReadAllText(fileCal, System.Text.Encoding.Default)
        Dim filas As String() = Split(texto, vbNewLine)
        Dim dra As DataRow
        ' Row 0 is skipped as the header. The loop stops at the first line without a ";", such as
        ' the empty piece left after a final line break.
        For i = 1 To filas.Length - 1
            Dim trozos As String() = Split(filas(i), ";")
            If trozos.Length = 1 Then
                Exit For
            End If
            Try
                ' When the first field starts with a quote, the first three fields lose their
                ' first and last characters. An empty field or a missing column raises an error;
                ' Exit Function then returns False.
                If trozos(0)(0) = """"c Then
                    For j = 0 To 2
                        trozos(j) = Mid(trozos(j), 2, Len(trozos(j)) - 2)
                    Next
                End If
            Catch ex As Exception
                MsgBox("Ha habido un error en el archivo archivo " & fileCal & ", puede que falte algún dato o haya líneas vacías.")
                Exit Function
            End Try
            dra = dsCalidad2.Tables("Calidad").NewRow
            dra("Contaminante") = trozos(0)
            Try
                dra("Fecha") = trozos(1)
            Catch ex As Exception
                MsgBox("Ha habido un error en el formato de fecha del archivo " & fileCal)
                Exit Function
            End Try
            dra("Elemento") = trozos(2)
            Try
                ' An empty value is stored as -999. Values are parsed with the invariant culture,
                ' so "0.5" gives 0.5, while "0,5" fails and aborts the load.
                If trozos(3) = "" Then
                    trozos(3) = "-999"
                End If
                dra("Valor") = Double.Parse(trozos(3), Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                MsgBox("Ha habido algún error en el 'valor' del archivo " & fileCal)
                Exit Function
            End Try
            dra("Tipo") = eti
            dsCalidad2.Tables("Calidad").Rows.Add(dra)
        Next
        'Escribimos el nuevo archivo separado por comas, con el punto como separador decimal
        Using csvStreamWriter As New System.IO.StreamWriter(rutaGD_gescal & "\calidad_GD.csv", False, System.Text.Encoding.Default)
            csvStreamWriter.WriteLine("Contaminante,Fecha,Elemento,Valor,Tipo")
            For Each fila As DataRow In dsCalidad2.Tables("Calidad").Rows
                Dim linea As String = ""
                For col = 0 To dsCalidad2.Tables("Calidad").Columns.Count - 1
                    linea = linea & Convert.ToString(fila(col), Globalization.CultureInfo.InvariantCulture) & ","
                Next
                linea = linea.TrimEnd(",")
                csvStreamWriter.WriteLine(linea)
            Next
        End Using

        'Creamos en la mdb la tabla Calidad2 a partir del csv y despues añadimos los datos a Calidad
        'Y borramos calidad2 (drop table)
        mcBDA.AbrirBDA()
        ' The Jet text driver reads the CSV into a temporary table Calidad2, which is appended to
        ' Calidad and then dropped. A leftover Calidad2 would make the SELECT INTO fail.
        mcBDA.InserSQL("SELECT * INTO [Calidad2] FROM [Text;Database=" & rutaGD_gescal & ";Hdr=Yes].[calidad_GD.csv]")
        mcBDA.InserSQL("INSERT INTO Calidad SELECT * FROM Calidad2;")
        mcBDA.InserSQL("DROP TABLE Calidad2;")
        mcBDA.CerrarBDA()

        'Borramos el csv creado
        Try
            System.IO.File.Delete(rutaGD_gescal & "\calidad_GD.csv")
        Catch ex As Exception
        End Try

        mcBDA = Nothing

        resultado = True
        Return resultado
    End Function

    ''' <summary>
    ''' A blank name or Cancel skips observed data and still returns True. The name is taken as
    ''' relative to rutaGD_gescal. Rows are stored under "Observado", which replaces any earlier
    ''' observed rows.
    ''' </summary>
    Function BDObservados() As Boolean
        Dim resultado As Boolean = False
        Dim fileObs As String = InputBox("Si dispone de datos de calidad observados puede incluirlos en un archivo de texto con formato *.csv " & vbNewLine &
                                         "Formato: contaminante;Fecha=mm-aaaa (05-2001);Elemento;Valor;Tipo=Observado" & vbNewLine & vbNewLine &
                                         "RECUERDE QUE LOS DATOS DEBEN TENER EL PUNTO COMO SEPARADOR DECIMAL" & vbNewLine & vbNewLine &
                                         "Si no dispone de estos datos pulse: Cancelar" & vbNewLine & vbNewLine &
                                         "Escriba aquí el nombre del archivo", "¿Datos Observados?", "observado.csv")
        If fileObs <> "" Then
            If Not System.IO.File.Exists(rutaGD_gescal & "\" & fileObs) Then
                MsgBox("No se encuentra ela archivo de observados en: " & rutaGD_gescal & "\" & fileObs)
                Exit Function
            End If
            If Not EscribeBD(rutaGD_gescal & "\" & fileObs, "Observado") Then
                Exit Function
            End If

        End If
        resultado = True
        Return resultado
    End Function

    ''' <summary>
    ''' A failed template copy is only reported; execution goes on to open whatever gdgescal.xls is
    ''' in the folder.
    ''' </summary>
    Function CrearExcel() As Boolean
        Dim resultado As Boolean = False
        Try
            System.IO.File.Copy(Application.StartupPath & "\gdgescal0.xls", rutaGD_gescal & "\gdgescal.xls")
        Catch ex As Exception
            MsgBox("Ha habido un error durante el proceso. Puede deberse a que el archivo gdgescal.xls esté abierto o que no exista el archivo original gdgescal0.xls en el directorio de Aquatool.", MsgBoxStyle.Critical)
        End Try
        Dim oExcelApp As Excel.Application = CreateObject("Excel.Application")
        Try
            Dim oBook As Excel.Workbook = oExcelApp.Workbooks.Open(rutaGD_gescal & "\gdgescal.xls")
            oExcelApp.Visible = False
            ' The workbook's macros run in this order, with the data folder passed to "conexion"
            ' first. Excel stays hidden while they run, then it is shown and left open for the
            ' user, without being closed or quit.
            oExcelApp.Run("conexion", rutaGD_gescal)
            oExcelApp.Run("creagraficodinamico")
            oExcelApp.Run("formatografico")
            oExcelApp.Run("ActualizaResultados")
            oExcelApp.Visible = True
            oBook = Nothing
            oExcelApp = Nothing
        Catch ex As Exception
            MsgBox("Ha habido un problema durante la creación del Gráfico Dinámico.")
            Exit Function
        End Try
        resultado = True
        Return resultado

    End Function
#End Region

End Class
