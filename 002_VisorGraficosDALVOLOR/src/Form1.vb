' Hosts a chart viewer for simulation result files and wires a shared data reader (LectorDatos)
' and one chart control (Charter_Grafico1) into every side-panel control, so each reads and draws
' the same data. On load it takes the command line, or the contents of the file it names, as
' key/value commands. Those commands choose one of three paths: restore a saved project, build
' result-file paths from a model name and directory, or take the paths directly. Menu handlers
' then open results, load or save projects, and show or hide tab pages. Hiding a tab always means
' clearing it and re-adding the checked ones in a fixed order.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' True means the last AbrirArchivo dialog was cancelled, so callers such as
    ''' NuevoToolStripMenuItem_Click skip loading; it starts True so nothing counts as chosen yet.
    ''' </summary>
    Public Nocargar As Boolean = True
    Public ArchCorrecto As Boolean = False
    ''' <summary>
    ''' One reader instance shared with every Charter_* control in Form1_Load, so a path set here
    ''' through RutaArchivResult is what they all read.
    ''' </summary>
    Friend LectorDatos As New ControlDatos
    Friend Charter_Resumenes1 As New Charter_Resumenes
    Public Arch1 As String = ""
    Public Arch2 As String = ""
    Public CodProg As Integer

    Private observados As Boolean = False
    ''' <summary>
    ''' Filled from the raw command-line text when the form is constructed, before Form1_Load trims
    ''' and parses it.
    ''' </summary>
    Private commands As String = Command()

    ''' <summary>
    ''' Set only when results were loaded from command-line input; FormClosing then skips the
    ''' save-project prompt.
    ''' </summary>
    Private programa As Boolean = False
    Private CargadasSeries As Boolean = False

#Region "BaseDelphi"

    ''' <summary>
    ''' Captured at field initialisation, before Form1_Load switches to es-ES, so FormClosing can
    ''' put the caller's culture back.
    ''' </summary>
    Private originalculture As String = My.Application.Culture.Name

    Public Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, ByVal pszSubAppName As String, ByVal pszSubIdList As String) As Integer

#End Region


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Spanish culture with "." as decimal and "," as group separator, so numbers in result
        ' files written with a dot parse the same on any machine.
        My.Application.ChangeCulture("es-ES")
        My.Application.Culture.NumberFormat.NumberDecimalSeparator = "."
        My.Application.Culture.NumberFormat.NumberGroupSeparator = ","


        ' Only on OS version 5.1 is the tab control's visual-style theme replaced through uxtheme
        ' with blank names.
        If (System.Environment.OSVersion.Version.Major = 5) And (System.Environment.OSVersion.Version.Minor = 1) Then 'XP
            SetWindowTheme(TB_Menus.Handle, " ", " ")
        End If

        'TAB RESUMENES---------------------------------------
        TP_Resum.Parent = Nothing
        ' Tab pages are hidden by detaching them from TB_Menus; MostrarTP re-adds them only when
        ' their menu item is checked, so the summaries tab stays out until checked.
        ResúmenesToolStripMenuItem.Visible = False
        ResúmenesToolStripMenuItem.Checked = False
        '---------------------------------------------------

        Charter_Grafico1.AsignarDatos = LectorDatos

        ' Each panel control gets the shared reader and the shared chart here; this must happen
        ' before SeguirCargando calls their load methods.
        Charter_Grafico1.MiFormulario = Me
        Charter_Add1.AsignarDatos = LectorDatos
        Charter_Disenyo1.AsignarDatos = LectorDatos
        Charter_Analisis1.AsignarDatos = LectorDatos
        Charter_Observados1.AsignarDatos = LectorDatos
        FormatoFecha.AsignarDatos = LectorDatos
        MenuStrip1.Select()



        Charter_Disenyo1.AsignarGrafico = Charter_Grafico1
        Charter_Edicion1.AsignarGrafico = Charter_Grafico1
        Charter_Add1.AsignarGrafico = Charter_Grafico1
        Charter_Analisis1.AsignarGrafico = Charter_Grafico1
        Charter_Observados1.AsignarGrafico = Charter_Grafico1
        Charter_Resumenes1.AsignarDatos = LectorDatos
        Charter_Resumenes1.AsignarGrafico = Charter_Grafico1

        ' The chart gets the current side-panel width; SplitContainer1_SplitterMoved keeps it
        ' updated after this.
        Charter_Grafico1.SplitWidth = SplitContainer1.Panel1.Width


        Dim lector As New LectorComandos()

        ' A quoted path such as "C:\d\run.txt" arrives with its quotes, and File.Exists would fail
        ' on it unless they are stripped.
        commands = commands.Trim(""""c)

        ' If the argument is an existing file, its text (read with the system default encoding) is
        ' parsed as the commands; otherwise the command line itself is parsed.
        If File.Exists(commands) Then        '  existe el archivo
            Dim datos_info As String
            ' Arch1 starts as the command file itself; if no later branch replaces it, that file
            ' is what gets loaded as results.
            Arch1 = commands
            datos_info = My.Computer.FileSystem.ReadAllText(Arch1, System.Text.Encoding.Default)

            If lector.Lee(datos_info) Then 'Lee los comandos
                ' eGRAF

                Try
                    ' An EGRAF value marks the command file as a saved project. It is loaded whole
                    ' with CargaTemp, and the Return skips the result-file path below and the
                    ' side-panel check at the end of this method. Errors here are swallowed, so
                    ' parsing falls through to the other command sets.
                    Dim isGraf As String = lector.DameValor("EGRAF", 0)
                    If isGraf <> "" And isGraf <> "False" Then
                        ' PROYECTO DE EGRAF
                        If Charter_Grafico1.CargaTemp(Arch1) Then
                            ' se ha cargado un correcto archivo Ginf
                            CargaSimrisk()
                            ActivarModulos()

                            SeguirCargando()
                            CargadasSeries = True
                            GuardarToolStripMenuItem.Enabled = True
                        End If
                        Return
                    End If

                Catch ex As Exception

                End Try


                Dim datos_Comando_calculo As String
                ' A "Comandos" entry selects the model-based form. Both an empty string and
                ' "False" count as absent, here and for every other value read below.
                datos_Comando_calculo = lector.DameValor("Comandos", 0)
                If datos_Comando_calculo <> "" And datos_Comando_calculo <> "False" Then
                    Try
                        Dim modelo As String = lector.DameValor("Modelo", 0)
                        Dim directorio As String = lector.DameValor("Directorio", 0)
                        ' Implicit conversion to Integer: a non-numeric Tipo throws, which sends
                        ' control to the catch that falls back to ARCHIVO/ARCHIVO2.
                        Dim tipo As Integer = lector.DameValor("Tipo", 0)
                        Dim nombre_elemento As String = lector.DameValor("NombreElemento", 0)
                        Dim cod_elemento As String = lector.DameValor("CodElem", 0)
                        ' A missing element code becomes the string "-1".
                        If cod_elemento = "False" Or cod_elemento = "" Then cod_elemento = -1
                        Dim archivo_proyecto As String = lector.DameValor("ArchivoProy", 0)
                        'comandos
                        'Modelo: SimRisk
                        'datos Locales: 
                        'Tipo: -tipo de los punto a dibujar en la grafica
                        'NombreElemento:    
                        'CodElem:
                        'Directorio:
                        'ArchivoProy: <por ahora no>         'archivo de proyecto con toda la info necesaria para todo
                        Charter_Add1(tipo, nombre_elemento, cod_elemento, modelo) = True

                        ' The directory is concatenated as is, so it must end with a separator:
                        ' "C:\res\" gives "C:\res\simges.info". A model not listed leaves Arch1 as
                        ' the command file path.
                        Select Case modelo
                            Case "SIMGES"
                                Arch1 = directorio + "simges.info"
                                TP_DatosSimul.Text = "Resultados SIMGES"
                            ' GESCAL is the only model that also sets a second file, SIMGES
                            ' results from the same directory, loaded into the observed-data tab.
                            ' It also turns off chart points.
                            Case "GESCAL"
                                Arch1 = directorio + "gescal.info"
                                Charter_Analisis1.FromDALVOLOR = True
                                Charter_Analisis1.rutaGD_gescal = directorio
                                Arch2 = directorio + "simges.info"
                                Charter_Grafico1.SinPuntos = True
                                TP_DatosSimul.Text = "Resultados GESCAL"
                                TP_Observados.Text = "Resultados SIMGES"

                            Case "OPTIGES"
                                Arch1 = directorio + "optiges.info"
                                TP_DatosSimul.Text = "Resultados OPTIGES"
                            Case "SIMRISK"
                                Arch1 = directorio + "simrisk.info"
                                TP_DatosSimul.Text = "Resultados SIMRISK"
                        End Select


                    Catch ex As Exception
                        ' Any failure in the model-based read falls back to plain ARCHIVO/ARCHIVO2
                        ' paths; if that also fails the form closes.
                        Try
                            ' toma los parametros simples
                            Arch1 = lector.DameValor("ARCHIVO", 0)
                            Arch2 = lector.DameValor("ARCHIVO2", 0) 'aunque no exista este comando devuelve un String vacio
                        Catch ex2 As Exception
                            'NO RECONOCE NINGUNO DE LOS COMANDOS
                            MsgBox("No se reconoce los comandos que se están pasando...", MsgBoxStyle.Critical, My.Resources.Atencion)
                            Me.Close()
                            Return
                        End Try
                    End Try
                Else
                    Try

                        ' toma los parametros simples
                        Arch1 = lector.DameValor("ARCHIVO", 0)
                        Arch2 = lector.DameValor("ARCHIVO2", 0) 'aunque no exista este comando devuelve un String vacio

                    Catch ex2 As Exception
                        'NO RECONOCE NINGUNO DE LOS COMANDOS
                        MsgBox("No se reconoce los comandos que se están pasando...", MsgBoxStyle.Critical, My.Resources.Atencion)
                        Me.Close()
                        Return
                    End Try
                End If
            End If


        Else  ' commands no es archivo
            ' Same three-way handling as the file branch, but without the EGRAF project check.
            ' Arch1 stays empty unless a command sets it, so an unknown model leads to
            ' DesactivarModulos below.
            If lector.Lee(commands) Then 'Lee los comandos
                Dim datos_Comando_calculo As String
                datos_Comando_calculo = lector.DameValor("Comandos", 0)
                If datos_Comando_calculo <> "" And datos_Comando_calculo <> "False" Then
                    Try
                        Dim modelo As String = lector.DameValor("Modelo", 0)
                        Dim directorio As String = lector.DameValor("Directorio", 0)
                        Dim tipo As Integer = lector.DameValor("Tipo", 0)
                        Dim nombre_elemento As String = lector.DameValor("NombreElemento", 0)
                        Dim cod_elemento As String = lector.DameValor("CodElem", 0)
                        If cod_elemento = "False" Or cod_elemento = "" Then cod_elemento = -1
                        Dim archivo_proyecto As String = lector.DameValor("ArchivoProy", 0)
                        'comandos
                        'Modelo: SimRisk
                        'datos Locales: 
                        'Tipo: -tipo de los punto a dibujar en la grafica
                        'NombreElemento:    
                        'CodElem:
                        'Directorio:
                        'ArchivoProy: <por ahora no>         'archivo de proyecto con toda la info necesaria para todo
                        Charter_Add1(tipo, nombre_elemento, cod_elemento, modelo) = True

                        Select Case modelo
                            Case "SIMGES"
                                Arch1 = directorio + "simges.info"
                                TP_DatosSimul.Text = "Resultados SIMGES"
                            Case "GESCAL"
                                Arch1 = directorio + "gescal.info"
                                Charter_Analisis1.FromDALVOLOR = True
                                Charter_Analisis1.rutaGD_gescal = directorio
                                Arch2 = directorio + "simges.info"
                                Charter_Grafico1.SinPuntos = True
                                TP_DatosSimul.Text = "Resultados GESCAL"
                                TP_Observados.Text = "Resultados SIMGES"

                            Case "OPTIGES"
                                Arch1 = directorio + "optiges.info"
                                TP_DatosSimul.Text = "Resultados OPTIGES"
                            Case "SIMRISK"
                                Arch1 = directorio + "simrisk.info"
                                TP_DatosSimul.Text = "Resultados SIMRISK"
                        End Select


                    Catch ex As Exception
                        Try
                            ' toma los parametros simples
                            Arch1 = lector.DameValor("ARCHIVO", 0)
                            Arch2 = lector.DameValor("ARCHIVO2", 0) 'aunque no exista este comando devuelve un String vacio
                        Catch ex2 As Exception
                            'NO RECONOCE NINGUNO DE LOS COMANDOS
                            MsgBox("No se reconoce los comandos que se están pasando...", MsgBoxStyle.Critical, My.Resources.Atencion)
                            Me.Close()
                            Return
                        End Try
                    End Try
                Else
                    Try
                        ' toma los parametros simples
                        Arch1 = lector.DameValor("ARCHIVO", 0)
                        Arch2 = lector.DameValor("ARCHIVO2", 0) 'aunque no exista este comando devuelve un String vacio
                    Catch ex2 As Exception
                        'NO RECONOCE NINGUNO DE LOS COMANDOS
                        MsgBox("No se reconoce los comandos que se están pasando...", MsgBoxStyle.Critical, My.Resources.Atencion)
                        Me.Close()
                        Return
                    End Try
                End If
            End If
        End If

        ' Reached by every path except a loaded EGRAF project or an early close. A usable Arch1
        ' loads results; otherwise the panels stay disabled.
        If Arch1 <> "" And Arch1 <> "False" Then
            Charter_Grafico1.LimpiarGrafico()

            ' Comprueba si existe el archivo
            If Not File.Exists(Arch1) Then
                ' A missing results file is fatal: message, then close.
                MsgBox("El archivo : " + Arch1 + " no existe. No se puede continuar con la carga del programa.", MsgBoxStyle.Critical, My.Resources.Atencion)
                Me.Close()
                Return
            End If
            ' LecturaCorrecta is read only after the path is set.
            LectorDatos.RutaArchivResult(0) = Arch1
            ' If the reader rejects the primary file, the form closes with no message from here.
            ArchCorrecto = LectorDatos.LecturaCorrecta
            If Not ArchCorrecto Then
                Me.Close()
                Return
            End If

            Charter_Grafico1.Arch1 = Arch1
            Call PonerTituloVentana()
            ' A bad secondary file is not fatal: the user is told and Charter_Grafico1.Arch2 stays
            ' unset, so SeguirCargando skips the observed-data load.
            If Arch2 <> "" And Arch2 <> "False" Then  'para que no salte el cuadro de Archivo incorrecto!!!!!!!!
                LectorDatos.RutaArchivResult(1) = Arch2
                ArchCorrecto = LectorDatos.LecturaCorrecta
                If Not ArchCorrecto Then
                    MsgBox(My.Resources.ObserIncorr, MsgBoxStyle.Information, My.Resources.Atencion)
                Else
                    Charter_Grafico1.Arch2 = Arch2
                End If

            End If
            SeguirCargando()
            MenuStrip1.Visible = False      ' lo oculto pq no me gusta nada.......
            ' Marks results as coming from command-line input, which suppresses the save-project
            ' prompt on close.
            programa = True

            CargadasSeries = True
            DatosObservadosToolStripMenuItem.Enabled = True
            GuardarToolStripMenuItem.Enabled = True
            Charter_Grafico1.BarraSuperior = 0
        Else
            Call DesactivarModulos()  'Para que no se puedan realizar modificaciones(ya que no hay archivos cargados)/Más bien no hace falta
        End If


        Try
            ' When the FromDALVOLOR flag on Charter_Add1 is set, the side panel starts collapsed.
            ' The flag is then cleared, so this only happens once. Errors are ignored.
            If Charter_Add1.FromDALVOLOR Then
                SplitContainer1.Panel1Collapsed = True
                BT_MostrOcult.Text = ">"
                Charter_Grafico1.SplitCollap = True
                Charter_Add1.FromDALVOLOR = False
                CargaSimrisk()   ' miro si es simrisk
            Else
                Charter_Grafico1.SplitCollap = False
            End If
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim respuesta As Integer

        ' The save-project prompt appears only for interactive sessions (programa False) with at
        ' least one chart series and series loaded.
        If Not programa And Charter_Grafico1.Chart1.Series.Count > 0 And CargadasSeries Then
            respuesta = MsgBox(My.Resources.GuardarProyecto, MsgBoxStyle.YesNo, My.Resources.Guardar)
            If respuesta = vbYes Then
                Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()

                With saveFileDialog
                    .Title = My.Resources.NomGuardProyect
                    .Filter = My.Resources.FilterProyect

                    If (.ShowDialog() = DialogResult.OK) Then
                        Dim dir As String = .FileName
                        Charter_Grafico1.GuardaTemp(dir)
                    Else
                        ' Cancelling the save dialog leaves this handler early but does not cancel
                        ' the close, because e.Cancel is never set.
                        Exit Sub
                    End If
                End With
            End If
        End If

        My.Application.ChangeCulture(originalculture)


    End Sub

    Public Sub AbrirArchivo()
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()

        With openFileDialog
            .Title = My.Resources.AbrirArchiv

            If (.ShowDialog() = DialogResult.OK) Then

                ' observados picks which slot the chosen file fills: primary results (Arch1) or
                ' observed data (Arch2). The chart is given the same path.
                If observados = False Then
                    Arch1 = .FileName
                    Charter_Grafico1.Arch1 = Arch1
                Else

                    Arch2 = .FileName
                    Charter_Grafico1.Arch2 = Arch2
                End If

                Nocargar = False
            Else
                Nocargar = True

                Exit Sub

            End If

        End With

    End Sub

    ''' <summary>
    ''' Disables every panel control and the save and observed-data menu items. ActivarModulos
    ''' re-enables only the panels, so callers enable the menu items themselves.
    ''' </summary>
    Public Sub DesactivarModulos()
        Charter_Add1.Enabled = False
        Charter_Disenyo1.Enabled = False
        Charter_Edicion1.Enabled = False
        Charter_Analisis1.Enabled = False
        Charter_Observados1.Enabled = False

        GuardarToolStripMenuItem.Enabled = False
        DatosObservadosToolStripMenuItem.Enabled = False

    End Sub

    Public Sub ActivarModulos()
        Charter_Add1.Enabled = True
        Charter_Disenyo1.Enabled = True
        Charter_Edicion1.Enabled = True
        Charter_Analisis1.Enabled = True
        Charter_Observados1.Enabled = True
    End Sub

    Public Sub PonerTituloVentana()
        Dim titulo As String

        ' The title suffix comes from the shared reader, so call this only after LecturaCorrecta
        ' has accepted a file.
        titulo = LectorDatos.DameTituloVentana
        Me.Text = "Gráficos AquaToolDMA -- " + titulo
    End Sub

    ''' <summary>
    ''' Prepares each panel after data is in LectorDatos. The observed tab is selected before its
    ''' load and the simulated tab before the design and analysis loads, so each control initialises
    ''' while its page is the active one. The observed load runs only if the chart has a second
    ''' file.
    ''' </summary>
    Public Sub SeguirCargando()

        Charter_Grafico1.BT_Refresh.Visible = True
        Charter_Grafico1.BT_Table.Visible = True
        Charter_Grafico1.AjustarDisenyo(LectorDatos.TipoSerie)
        Charter_Edicion1.Charter_Edicion_Load()
        Charter_Add1.Charter_Add_Load()

        TB_Menus.SelectedTab = TP_Observados
        If Charter_Grafico1.Arch2 <> "" Then Charter_Observados1.Charter_Observados_Load()

        TB_Menus.SelectedTab = TP_DatosSimul
        Charter_Disenyo1.Charter_Opciones_Load()
        Charter_Analisis1.Charter_Analisis_Load()

    End Sub


    ''' <summary>
    ''' Chooses between two layouts from the reader's date code. The special value turns off zoom
    ''' and removes the observed and analysis tabs, and unchecks their menu items so a later
    ''' MostrarTP will not bring them back.
    ''' </summary>
    Public Sub CargaSimrisk()

        If LectorDatos.CodFecha = -14 Then ' OJO CAMBIAR EL VALOR SI SE PIDE CAMBIAR LO DEL FORM DONDE SE ELIGE EL TIPO DE FECHA !!!!!!!!!!!!
            Charter_Grafico1.PermitirZoom = False
            Charter_Edicion1.EsSimrisk = True

            DatosObservadosToolStripMenuItem.Enabled = False

            TP_Observados.Parent = Nothing
            TP_Analisis.Parent = Nothing

            AnálisisToolStripMenuItem.Visible = False
            AnálisisToolStripMenuItem.Checked = False

            DatosObservadosToolStripMenuItem1.Visible = False
            DatosObservadosToolStripMenuItem1.Checked = False
        Else
            Charter_Grafico1.PermitirZoom = True
            Charter_Edicion1.EsSimrisk = False

            DatosObservadosToolStripMenuItem.Enabled = True

            AnálisisToolStripMenuItem.Visible = True
            AnálisisToolStripMenuItem.Checked = True

            DatosObservadosToolStripMenuItem1.Visible = True
            DatosObservadosToolStripMenuItem1.Checked = True

            'Para que aparezcan todas las pestañas
            TB_Menus.Visible = False

            OcultarTP()
            MostrarTP()

            TB_Menus.Visible = True
        End If

    End Sub


    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        ' New session from a chosen results file: clear the chart, disable panels, point the
        ' reader at Arch1 and check it. Then title, layout, panel enable and load run in that
        ' order. If the read fails the panels stay disabled.
        Call AbrirArchivo()
        If Nocargar Then
        Else
            Charter_Grafico1.LimpiarGrafico()
            Call DesactivarModulos()


            LectorDatos.RutaArchivResult(0) = Arch1
            ArchCorrecto = LectorDatos.LecturaCorrecta

            If Not ArchCorrecto Then
                Exit Sub
            End If

            Call PonerTituloVentana()

            ' Layout is set before SeguirCargando so that its tab selections work on the final set
            ' of pages.
            CargaSimrisk()

            Call ActivarModulos()
            Call SeguirCargando()

            CargadasSeries = True


            GuardarToolStripMenuItem.Enabled = True
        End If

    End Sub

    Private Sub CargarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CargarToolStripMenuItem.Click

        ' Restores a saved project through the chart's CargaTemp. Panels are disabled first and
        ' stay disabled if CargaTemp returns False.
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        Dim archivo As String

        With openFileDialog
            .Title = My.Resources.SeleccionarProyect
            .Filter = My.Resources.FilterProyect

            If (.ShowDialog() = DialogResult.OK) Then
                archivo = .FileName

                Call DesactivarModulos()

                If Charter_Grafico1.CargaTemp(archivo) Then
                    CargaSimrisk()

                    Call ActivarModulos()
                    Call SeguirCargando()
                    CargadasSeries = True

                    DatosObservadosToolStripMenuItem.Enabled = True
                    GuardarToolStripMenuItem.Enabled = True
                End If
            End If
        End With

    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ManualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ManualToolStripMenuItem.Click
        Try
            ' The manual is looked up in the process's current working directory, not the
            ' executable's folder. A missing file raises an exception from Process.Start, which is
            ' turned into a message.
            System.Diagnostics.Process.Start(System.IO.Directory.GetCurrentDirectory.ToString & "\Manual_eGraf.pdf")
        Catch ex As Exception
            MsgBox("No se ha encontrado el archivo 'Manual_eGraf.pdf'. Puede que la reinstalación solucione el problema.", MsgBoxStyle.OkOnly, My.Resources.Atencion)
        End Try
    End Sub

    Private Sub GuardarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarToolStripMenuItem.Click
        Dim nombreArch As String

        ' Saving is allowed only if the shared reader still reports a valid read; otherwise the
        ' user is told no project is loaded.
        ArchCorrecto = LectorDatos.LecturaCorrecta

        If ArchCorrecto Then

            Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()

            With saveFileDialog
                .Title = My.Resources.NomGuardPlantilla
                .Filter = My.Resources.FilterProyect

                If (.ShowDialog() = DialogResult.OK) Then
                    nombreArch = .FileName
                Else
                    ' nombreArch is set only on OK, so leaving here on cancel keeps GuardaTemp
                    ' from receiving an unassigned name.
                    Exit Sub
                End If

            End With

            Charter_Grafico1.GuardaTemp(nombreArch)

        Else
            MsgBox("No se ha cargado ningún proyecto. Antes de guardar, asegurese de crearo abrir un proyecto.")

        End If

    End Sub

    Private Sub DatosObservadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosObservadosToolStripMenuItem.Click
        TB_Menus.SelectedTab = TP_Observados
        ' Observed data is loaded only when the observed panel is enabled and its LL_Observados
        ' control is visible; otherwise the tab is just selected.
        If Charter_Observados1.Enabled Then
            If Charter_Observados1.LL_Observados.Visible Then
                Charter_Observados1.CargarObservados()
            End If
        End If
    End Sub

    Private Sub AcercaDeEGrafToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AcercaDeEGrafToolStripMenuItem.Click
        Form_Ayuda.ShowDialog()
    End Sub

    Private Sub BT_MostrOcult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_MostrOcult.Click
        ' Toggles the side panel, and keeps the button arrow, the chart's SplitCollap flag and the
        ' menu check in step with it.
        If SplitContainer1.Panel1Collapsed = False Then

            SplitContainer1.Panel1Collapsed = True
            BT_MostrOcult.Text = ">"
            Charter_Grafico1.SplitCollap = True

            MenúLateralToolStripMenuItem.Checked = False

        Else
            SplitContainer1.Panel1Collapsed = False
            BT_MostrOcult.Text = "<"
            Charter_Grafico1.SplitCollap = False

            MenúLateralToolStripMenuItem.Checked = True

        End If
    End Sub

    Private Sub DatosSimuladosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosSimuladosToolStripMenuItem.Click
        ' Each tab toggle works the same way. Checking rebuilds all tabs through OcultarTP then
        ' MostrarTP, so the page keeps its fixed position instead of being appended last.
        ' Unchecking detaches just that page.
        If DatosSimuladosToolStripMenuItem.Checked Then
            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_DatosSimul.Parent = Nothing
        End If
    End Sub

    Private Sub DatosObservadosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosObservadosToolStripMenuItem1.Click
        If DatosObservadosToolStripMenuItem1.Checked Then
            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_Observados.Parent = Nothing
        End If
    End Sub

    Private Sub EdiciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EdiciónToolStripMenuItem.Click
        If EdiciónToolStripMenuItem.Checked Then

            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_Edition.Parent = Nothing
        End If
    End Sub

    Private Sub AnálisisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnálisisToolStripMenuItem.Click
        If AnálisisToolStripMenuItem.Checked Then
            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_Analisis.Parent = Nothing
        End If
    End Sub

    Private Sub ResúmenesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResúmenesToolStripMenuItem.Click
        If ResúmenesToolStripMenuItem.Checked = True Then
            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_Resum.Parent = Nothing
        End If
    End Sub

    Private Sub OpcionesDelGráficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesDelGráficoToolStripMenuItem.Click
        If OpcionesDelGráficoToolStripMenuItem.Checked Then
            Call OcultarTP()
            Call MostrarTP()
        Else
            TP_Opciones.Parent = Nothing
        End If
    End Sub

    Private Sub MenúLateralToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenúLateralToolStripMenuItem.Click
        ' Reads the menu item's Checked state as it stands when Click runs: unchecked collapses
        ' the side panel, checked expands it. Arrow and chart flag are updated to match.
        If MenúLateralToolStripMenuItem.Checked = False Then
            SplitContainer1.Panel1Collapsed = True
            BT_MostrOcult.Text = ">"
            Charter_Grafico1.SplitCollap = True

        Else
            SplitContainer1.Panel1Collapsed = False
            BT_MostrOcult.Text = "<"
            Charter_Grafico1.SplitCollap = False

        End If
    End Sub

    ''' <summary>
    ''' Detaching every page empties TB_Menus, so MostrarTP can re-add pages in one fixed order.
    ''' </summary>
    Public Sub OcultarTP()
        TP_DatosSimul.Parent = Nothing
        TP_Observados.Parent = Nothing
        TP_Edition.Parent = Nothing
        TP_Analisis.Parent = Nothing
        TP_Resum.Parent = Nothing
        TP_Opciones.Parent = Nothing
    End Sub


    ''' <summary>
    ''' Re-adds pages in the order simulated, observed, edition, analysis, summaries, options,
    ''' skipping any whose menu item is unchecked. Example: with analysis unchecked, the edition tab
    ''' is followed directly by summaries.
    ''' </summary>
    Public Sub MostrarTP()
        If DatosSimuladosToolStripMenuItem.Checked = True Then
            TP_DatosSimul.Parent = TB_Menus
        End If

        If DatosObservadosToolStripMenuItem1.Checked = True Then
            TP_Observados.Parent = TB_Menus
        End If

        If EdiciónToolStripMenuItem.Checked = True Then
            TP_Edition.Parent = TB_Menus
        End If

        If AnálisisToolStripMenuItem.Checked = True Then
            TP_Analisis.Parent = TB_Menus
        End If

        If ResúmenesToolStripMenuItem.Checked = True Then
            TP_Resum.Parent = TB_Menus
        End If

        If OpcionesDelGráficoToolStripMenuItem.Checked Then
            TP_Opciones.Parent = TB_Menus
        End If

    End Sub


    Private Sub usRes_EditaResumen()
    End Sub

    Private Sub usRes_ActualizaResumen()
        If TB_Menus.SelectedTab.Name = "TP_Resum" Then
        End If
    End Sub

    ''' <summary>
    ''' The status strip is shown only on the summaries tab. The Try covers SelectedTab being
    ''' Nothing when every page has been detached.
    ''' </summary>
    Private Sub TB_Menus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_Menus.SelectedIndexChanged
        Try
            If TB_Menus.SelectedTab.Name = "TP_Resum" Then
                StatusStrip1.Visible = True
            Else
                StatusStrip1.Visible = False
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Keeps the chart's copy of the side-panel width current after the user drags the
        ' splitter.
        Charter_Grafico1.SplitWidth = SplitContainer1.Panel1.Width

    End Sub

End Class
