''' <summary>
''' Lets the user pick one data series through a cascade of up to eight linked dropdowns and add it
''' to, or swap it into, the chart held in GrafPrincipal. Charter_Add_Load runs after AsignarGrafico
''' and AsignarDatos; it shows one combo and label per caption from LectorDatos, appends the code
''' columns of DT_Codigos after the name columns of DT_Contenido, and binds the first level. Each
''' SelectedIndexChanged handler filters DT_Contenido by the codes picked above it, binds the next
''' combo and clears the lower ones, while cargaDatos mutes the handlers during rebinding.
''' anyadirSerie turns the picks into the first matching content row and sends it to the chart; in
''' monthly reserve mode it instead plots a block of rows, coloured by vectorColor. Setting the
''' FromAquatool indexer before load makes ElegirElementosAQUATOOL drive the same cascade
''' automatically from an element type, name or code.
''' </summary>
Public Class Charter_Add
    ''' <summary>
    ''' Chart form that receives the series; AsignarGrafico sets it, and it must be set before
    ''' anything calls LimpiarGrafico or anyadirSerie.
    ''' </summary>
    Dim GrafPrincipal As Charter_Grafico
    ''' <summary>
    ''' Source of captions, dropdown contents, codes and series values; nearly every method reads
    ''' it, so AsignarDatos must run before Charter_Add_Load.
    ''' </summary>
    Dim LectorDatos As ControlDatos
    ''' <summary>
    ''' Set through the FromAquatool indexer; when true, Charter_Add_Load ends by preselecting the
    ''' dropdowns and adding the series without user input.
    ''' </summary>
    Public FromDALVOLOR As Boolean = False
    ''' <summary>
    ''' Element type used as a column index into the lookup tables below, so it must lie in 0..150;
    ''' in code mode types 111 to 117 are folded to 110.
    ''' </summary>
    Dim TipoElement As Integer
    Dim NomElement As String
    Dim Modelo As String
    ''' <summary>
    ''' Raised while a combo is being rebound or cleared, so the SelectedIndexChanged handlers
    ''' return at once instead of cascading on intermediate selections.
    ''' </summary>
    Dim cargaDatos As Boolean = False
    ''' <summary>
    ''' After Charter_Add_Load it holds one display-name column per dropdown level, followed by the
    ''' matching code columns, so the code for column k sits at column k plus the number of levels.
    ''' </summary>
    Dim DT_Contenido As New DataTable
    ''' <summary>
    ''' Code table aligned row by row with DT_Contenido; its columns are appended to DT_Contenido at
    ''' load, and its third column is read again to choose the chart style in anyadirSerie.
    ''' </summary>
    Dim DT_Codigos As DataTable
    ''' <summary>
    ''' Indexed by model row and element type. Rows 0, 1 and 3 correspond to the model cases in
    ''' ElegirElementosAQUATOOL, and element types must lie in 0..150.
    ''' </summary>
    Dim ElemResultDALVOLOR(0 To 3, 0 To 150) As String
    ''' <summary>
    ''' Type display text per model row and element type; in name mode CB_S8 is selected by this
    ''' text.
    ''' </summary>
    Dim ElemTipoDALVOLOR(0 To 3, 0 To 150) As String
    ''' <summary>
    ''' Result code per model row and element type, used in code mode to select CB_S6; only row 0 is
    ''' ever filled.
    ''' </summary>
    Dim CodResult(0 To 3, 0 To 150) As Integer
    ''' <summary>
    ''' Element code given to FromAquatool; the value -1 switches CreaVectorAquaTool and
    ''' ElegirElementosAQUATOOL from code matching to name matching.
    ''' </summary>
    Dim CodDALVOLOR As Integer
    ''' <summary>
    ''' One colour per plotted series, rebuilt by vectorColor before a block of reserve series is
    ''' drawn.
    ''' </summary>
    Dim vtColores As Color()

    Public WriteOnly Property AsignarGrafico As Charter_Grafico
        Set(ByVal Value As Charter_Grafico)
            '' Establecer la Referencia
            GrafPrincipal = Value
            ' Links the chart back to this form through its AsignarAdd property.
            GrafPrincipal.AsignarAdd = Me
        End Set
    End Property
    Public WriteOnly Property AsignarDatos As ControlDatos
        Set(ByVal Value As ControlDatos)
            LectorDatos = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this indexer records which element to show and rebuilds the lookup tables; it has to
    ''' happen before Charter_Add_Load for the automatic preselection to run.
    ''' </summary>
    Default Public WriteOnly Property FromAquatool(ByVal Tipo As Integer, ByVal nom As String, ByVal codig As String, ByVal model As String) As Boolean
        Set(ByVal Value As Boolean)
            FromDALVOLOR = Value
            TipoElement = Tipo
            NomElement = nom
            ' codig arrives as text and is converted to Integer on assignment, so it must hold a
            ' whole number.
            CodDALVOLOR = codig
            Modelo = model
            ' Called last because it reads CodDALVOLOR and may change TipoElement, both set just
            ' above.
            CreaVectorAquaTool()
        End Set
    End Property

    ''' <summary>
    ''' Not bound to the Load event; the caller runs it after AsignarDatos, and it resets every
    ''' dropdown before rebuilding the first level.
    ''' </summary>
    Public Sub Charter_Add_Load()
        DT_Contenido = New System.Data.DataTable
        '
        ToolTip1.SetToolTip(Me.BT_Anyadir, "Añadir: " + vbCrLf + "Añade la serie nueva al gráfico.")
        ToolTip1.SetToolTip(Me.BT_Sustituir, "Sustituir: " + vbCrLf + "Sustituye las series del gráfico por la serie nueva.")
        '
        '' Ocultar todos los elementos
        For Each Control As Control In GroupBox1.Controls
            ' Combos are also re-enabled because the monthly checkbox may have left CB_S6 disabled
            ' on an earlier use.
            If TypeOf Control Is ComboBox Then
                Control.Visible = False
                Control.Enabled = True
            End If
            If TypeOf Control Is Label Then
                Control.Visible = False
            End If
        Next
        '
        '' Quitar datos
        cargaDatos = True
        ' Clearing selection and data source would otherwise raise the SelectedIndexChanged
        ' handlers, which query LectorDatos and rebind lower combos.
        For Each Control As Control In GroupBox1.Controls
            If TypeOf Control Is ComboBox Then
                CType(Control, ComboBox).SelectedIndex = -1
                CType(Control, ComboBox).DataSource = Nothing
            End If
        Next
        cargaDatos = False
        '
        ' Mostar los campos necesarios de los desplepagables y de las etiquetas
        Dim Et As String() = LectorDatos.DameEtiquetasDespleg
        ' One caption per dropdown level, so cont is the number of levels to show and later to
        ' match.
        Dim cont As Integer = Et.Length
        '
        Dim a As Integer = 1
        Dim b As Integer = 1
        ' Visibility follows the order of GroupBox1.Controls, not control names, so that order
        ' decides which combos and labels appear; anyadirSerie reads combos in the same order, and
        ' position j must line up with DT_Contenido column j.
        For Each Control As Control In GroupBox1.Controls
            If a <= cont Then
                If TypeOf Control Is ComboBox Then
                    Control.Visible = True
                    a += 1
                End If
            End If
            If b <= cont Then
                If TypeOf Control Is Label Then
                    Control.Visible = True
                    b += 1
                End If
            End If
        Next
        '
        Dim i As Integer = 0
        ' Gives the visible labels the captions in order; with three captions, the first three
        ' visible labels receive them one by one.
        For Each Control As Control In GroupBox1.Controls
            If i <= Et.Length - 1 Then
                If TypeOf Control Is Label Then
                    If Control.Visible Then
                        Control.Text = Et(i)
                        i += 1
                    End If
                End If
            End If
        Next
        '
        'Cargar la tabla
        DT_Contenido = LectorDatos.DameContenidoDespleg
        DT_Codigos = LectorDatos.DameContenidoCodigos
        '
        Dim contCol As Integer = DT_Contenido.Columns.Count
        Dim j As Integer
        If Not DT_Codigos Is Nothing Then
            ' A DataColumn can belong to only one table, so columns are taken from a copy:
            ' removing column 0 of the copy detaches it, and the next code column becomes the new
            ' column 0 for the following pass.
            Dim DT_aux As DataTable = DT_Codigos.Copy
            Dim LastColum As Integer = DT_Codigos.Columns.Count - 1
            For j = 0 To LastColum
                '
                Dim Col As DataColumn = DT_aux.Columns.Item(0)
                DT_aux.Columns.RemoveAt(0)
                DT_Contenido.Columns.Add(Col)
                '
                For i = 0 To DT_Codigos.Rows.Count - 1
                    ' Rows are matched by position, so DT_Codigos must list rows in DT_Contenido
                    ' order. With three name columns (contCol = 3), code column 0 lands at index 3
                    ' and code column 2 at index 5; contCol must equal the caption count, because
                    ' every lookup uses column k + cont.
                    DT_Contenido.Rows(i).Item(contCol + j) = DT_Codigos.Rows(i).Item(j)
                Next
            Next
        End If
        '
        '' Rellenar los campos con datos
        If 0 < Et.Length Then
            ' Unbinding first keeps the old list from showing while the new table is built.
            CB_S8.DataSource = Nothing
            Dim DT_aux As New DataTable
            cargaDatos = True
            ' Select with no filter takes all rows; CopyToDataTable throws
            ' InvalidOperationException when there are none, so an empty content table fails here.
            Dim ViewTablaValida As DataView = DT_Contenido.Select().CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(0 + 0).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(0 + cont).ColumnName
            ' A distinct projection of the level-0 name and code columns leaves one entry per
            ' name/code pair: CB_S8 shows the name and returns the code as SelectedValue.
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S8.DataSource = DT_aux
            CB_S8.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S8.ValueMember = DT_aux.Columns.Item(1).ColumnName
            ' Reset before the explicit deselection below, so later user picks run the cascade.
            cargaDatos = False
            ' Nothing is preselected, so the cascade starts only when the user or
            ' ElegirElementosAQUATOOL picks an entry.
            CB_S8.SelectedIndex = -1
            ' Widens the open list so the longest entry fits.
            FindWidthForDropDown(CB_S8)
        End If
        '
        If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
            ' In monthly reserve mode both controls start hidden and the month list starts
            ' disabled. CB_S6_SelectedIndexChanged shows them, and ticking CB_SR_Mensual enables
            ' the month list.
            CB_SR_Mensual.Visible = False
            CB_SR_Meses.Visible = False
            CB_SR_Meses.Enabled = False
            'Cargar valores de los meses
            Dim Meses As String() = LectorDatos.DameVectorMeses
            CB_SR_Meses.Items.Clear()
            For i = 0 To Meses.Length - 1
                CB_SR_Meses.Items.Add(Meses(i))
            Next
        Else
            ' Other modes never show the monthly controls.
            CB_SR_Mensual.Visible = False
            CB_SR_Meses.Visible = False
        End If
        '
        If FromDALVOLOR Then
            ' Runs only after every dropdown is bound and reset, because it drives the cascade by
            ' selecting values in them.
            Me.ElegirElementosAQUATOOL()
        End If
    End Sub
    ''' <summary>
    ''' When CodDALVOLOR is not -1, elements are matched by result codes in CodResult. With -1 they are
    ''' matched by display names in ElemTipoDALVOLOR and ElemResultDALVOLOR. Only the table for the active
    ''' mode is filled.
    ''' </summary>
    Public Sub CreaVectorAquaTool()
        ' Code mode fills only CodResult row 0, so only models mapped to row 0 select a result by
        ' code; GESCAL and SIMRISK take their first result instead.
        If Not CodDALVOLOR = -1 Then
            CodResult(0, 12) = 322   'Embalse   -Volumen
            CodResult(0, 20) = 310   'Aportación  - aportación 
            CodResult(0, 30) = 303   'Demanda - Deficit 
            CodResult(0, 40) = 302   'Demanda - Consumo supermimidos
            CodResult(0, 50) = 330   'Rio T1 -  tipo = 50 (5)
            CodResult(0, 51) = 340   'Rio T2 -  tipo = 51 (5)
            CodResult(0, 52) = 350   'Rio T3 -  tipo = 52 (5)
            CodResult(0, 53) = 360   'Rio T4 -  tipo = 53 (5)
            CodResult(0, 54) = 370   'Rio T5 -  tipo = 54 (5)
            CodResult(0, 60) = 400   'Bmbeo  adicional - bombeo 
            CodResult(0, 70) = 410   'Rec. art - Volumen 
            CodResult(0, 80) = 391   'Hidroelectricas - E q turbinado 
            CodResult(0, 90) = 380   'retornos  - caudal 
            CodResult(0, 100) = 430  'alarmas-restricicon - - alarma 100 - 430 - Valor  
            CodResult(0, 110) = 420  'acuiferos - 
            CodResult(0, 111) = 420  'acuiferos - recarga neta 
            CodResult(0, 112) = 420  'acuiferos -
            CodResult(0, 113) = 420  'acuiferos - 
            CodResult(0, 114) = 420  'acuiferos - recarga neta 
            CodResult(0, 115) = 420  'acuiferos -
            CodResult(0, 116) = 420  'acuiferos - 
            CodResult(0, 117) = 420  'acuiferos - recarga neta 
            CodResult(0, 120) = 422  ' parametros de control xxxx elem. tipo 120 mod. GESCAL 0 es caudal desagregado, en SIMGES caudal mensual

            ' Types 111 to 117 become 110 so CB_S8 is selected by the shared type value; all these
            ' slots hold the same code, 420, so the result lookup is unchanged.
            If TipoElement > 110 And TipoElement < 118 Then TipoElement = 110
        Else
            ''aquatool  x0 / 100 / 120
            ElemTipoDALVOLOR(0, 12) = "Embalse"
            ' Name mode: row 0 pairs each type's CB_S8 text with its CB_S6 result text; the texts
            ' must match dropdown entries exactly, because they are applied through ComboBox.Text.
            ElemResultDALVOLOR(0, 12) = "Volumen"

            ElemTipoDALVOLOR(0, 20) = "Aportación"
            ElemResultDALVOLOR(0, 20) = "Aportación"

            ElemTipoDALVOLOR(0, 30) = "Demanda"
            ElemResultDALVOLOR(0, 30) = "Déficit"

            ElemTipoDALVOLOR(0, 40) = "Toma Demanda"
            ElemResultDALVOLOR(0, 40) = "?????"

            ElemTipoDALVOLOR(0, 50) = "Río t1"
            ElemResultDALVOLOR(0, 50) = "Caudal"

            ElemTipoDALVOLOR(0, 51) = "Río t2"
            ElemResultDALVOLOR(0, 51) = "Caudal"

            ElemTipoDALVOLOR(0, 52) = "Río T3"
            ElemResultDALVOLOR(0, 52) = "Caudal"

            ElemTipoDALVOLOR(0, 53) = "Río t4"
            ElemResultDALVOLOR(0, 53) = "Caudal"

            ElemTipoDALVOLOR(0, 54) = "Río t5"
            ElemResultDALVOLOR(0, 54) = "Caudal"

            ElemTipoDALVOLOR(0, 60) = "Bombeo adicional"
            ElemResultDALVOLOR(0, 60) = "Bombeo"

            ElemTipoDALVOLOR(0, 70) = "Recarga Artificial"
            ElemResultDALVOLOR(0, 70) = "Recarga Artificial"

            ElemTipoDALVOLOR(0, 80) = "Hidroeléctrica"
            ElemResultDALVOLOR(0, 80) = "Q Turbinado"

            ElemTipoDALVOLOR(0, 90) = "Retorno"
            ElemResultDALVOLOR(0, 90) = "Caudal"

            ElemTipoDALVOLOR(0, 100) = "Alarma-restr"
            ElemResultDALVOLOR(0, 100) = "Restricción"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 110) = "Acuífero"
            ElemResultDALVOLOR(0, 110) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 111) = "Acuífero"
            ElemResultDALVOLOR(0, 111) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 112) = "Acuífero"
            ElemResultDALVOLOR(0, 112) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 113) = "Acuífero"
            ElemResultDALVOLOR(0, 113) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 114) = "Acuífero"
            ElemResultDALVOLOR(0, 114) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 115) = "Acuífero"
            ElemResultDALVOLOR(0, 115) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 116) = "Acuífero"
            ElemResultDALVOLOR(0, 116) = "Recarga neta"

            'acuiferos - recarga neta
            ElemTipoDALVOLOR(0, 117) = "Acuífero"
            ElemResultDALVOLOR(0, 117) = "Recarga neta"

            ' parámetros de control
            ElemTipoDALVOLOR(0, 120) = "Parámetro Control"
            ElemResultDALVOLOR(0, 120) = "Valor" '''''LO Q SE TIENE Q PONER EN EL DESPLEGABLE pq el elemento parámetro de control sólo tiene un resultado

            ' poner los que tengan el mismo tipo y result
            ElemTipoDALVOLOR(1, 12) = "Embalse"
            ' Row 1 holds only type texts, since for GESCAL the result is taken as the first CB_S6
            ' entry.
            ElemTipoDALVOLOR(1, 50) = "Rio_T1"
            ElemTipoDALVOLOR(1, 51) = "Rio_T2"
            ElemTipoDALVOLOR(1, 52) = "Rio_T3"
            ElemTipoDALVOLOR(1, 53) = "Rio_T4"
            ElemTipoDALVOLOR(1, 54) = "Rio_T5"

            ' Row 3 serves SIMRISK in the same way; row 2 stays empty, and no model maps to it.
            ElemTipoDALVOLOR(3, 12) = "Embalse"
            ElemTipoDALVOLOR(3, 30) = "Demanda"
            ElemTipoDALVOLOR(3, 110) = "Parametro control Acuifero"
        End If
    End Sub
    ''' <summary>
    ''' Reproduces the user's choices for one element: it selects the type in CB_S8, the element in
    ''' CB_S7 and the result in CB_S6, and each selection fires the handler that binds the next
    ''' combo before the series is added.
    ''' </summary>
    Public Sub ElegirElementosAQUATOOL()
        'pantalla Resultados 
        ' el primer combo SIEMPRE estará relleno con la lista de tipos de elemento q aparece en la línea del grafo q ha pulsado el ususuario 
        Dim NumResultado As Boolean = False  'lo pongo a false porq creo que se ha q no hay ningún resultado disponible para esa serie

        'Elementos SIMGES
        '-> 0 SIMGES
        Dim tipoModel As Integer
        ' A model not listed leaves tipoModel at its default 0 and is handled like SIMGES.
        Select Case Modelo
            Case "SIMGES"
                tipoModel = 0
            Case "GESCAL"
                tipoModel = 1
            Case "OPTIGES"
                tipoModel = 0
            Case "SIMRISK"
                tipoModel = 3
        End Select

        ' Type 10 selects nothing and adds no series.
        If TipoElement = 10 Then ' mensaje de elemento sin resultados 

        Else
            If Not CodDALVOLOR = -1 Then
                ' Setting SelectedValue on the bound CB_S8 fires CB_S8_SelectedIndexChanged, which
                ' binds CB_S7 for the next step; nothing is selected if no entry carries this
                ' value.
                CB_S8.SelectedValue = TipoElement
            Else
                ' Setting Text selects the entry with that display text, which again fires the
                ' handler that binds CB_S7.
                CB_S8.Text = ElemTipoDALVOLOR(tipoModel, TipoElement) ''TypeElement = -1 si todo son reservas
            End If

            If tipoModel = 0 Then 'SIMGES
                '' para el primer desplegable  S7
                If TipoElement = 40 Or TipoElement = 120 Then    '' demanda - consumo supermimidos por serie
                    ' nom elemento seleccionado, la primera opción por defecto y el resultado tmb es el del elemento de la línea.
                    For i As Integer = 0 To (CB_S7.Items.Count - 1) 'Items.Count siempre será =1 
                        ' For types 40 and 120 the element is identified at the CB_S6 level. Every
                        ' CB_S7 entry is tried, and after its handler rebinds CB_S6, every CB_S6
                        ' entry is compared with the code or the name; the GoTo leaves both loops
                        ' with the match still selected.
                        CB_S7.SelectedIndex = i
                        For j As Integer = 0 To (CB_S6.Items.Count - 1)
                            CB_S6.SelectedIndex = j
                            If Not CodDALVOLOR = -1 Then
                                If CB_S6.SelectedValue = CodDALVOLOR Then
                                    NumResultado = True
                                    GoTo FinBucles
                                End If
                            Else
                                If CB_S6.Text = NomElement Then
                                    NumResultado = True
                                    GoTo FinBucles
                                End If
                            End If
                        Next
                    Next
' Without a match CB_S7 is cleared and no series is added; the -1 selection makes its handler
' return early.
FinBucles:          If NumResultado = False Then ''No hay resultados a dibujar
                        CB_S7.SelectedIndex = -1
                        Exit Sub
                    End If
                Else
                    If Not CodDALVOLOR = -1 Then
                        ' The element is chosen by code and the result comes from CodResult; for
                        ' example, type 12 selects result code 322 in CB_S6.
                        CB_S7.SelectedValue = CodDALVOLOR
                        CB_S6.SelectedValue = CodResult(tipoModel, TipoElement)
                    Else
                        ' Name mode does the same with display texts, taking the result text from
                        ' ElemResultDALVOLOR.
                        CB_S7.Text = NomElement
                        CB_S6.Text = ElemResultDALVOLOR(tipoModel, TipoElement)
                    End If
                End If
            ElseIf tipoModel = 1 Or tipoModel = 3 Then ' Gescal / Simrisk
                Try
                    If Not CodDALVOLOR = -1 Then
                        CB_S7.SelectedValue = CodDALVOLOR
                        ' SelectedValue stays Nothing when no CB_S7 entry carries this code.
                        If CB_S7.SelectedValue Is Nothing Then
                            MsgBox("No hay resultados para este tipo de elemento.")
                            Exit Sub
                        End If
                        ' Index 0 takes the first result; if CB_S6 is empty this throws
                        ' ArgumentOutOfRangeException, and the catch below shows the same message.
                        CB_S6.SelectedIndex = 0
                    Else
                        CB_S7.Text = NomElement
                        CB_S6.SelectedIndex = 0
                    End If
                Catch ex As Exception
                    MsgBox("No hay resultados para este tipo de elemento.")
                    Exit Sub
                End Try
            End If
            ''
            ''ejecutar el anyadir serie
            anyadirSerie()
        End If
    End Sub

    ' CB_S8 - Primer desplegable
    Private Sub CB_S8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S8.SelectedIndexChanged
        ' Skipped while combos are being rebound, and on deselection, since a -1 index has no
        ' value to filter by.
        If cargaDatos Then Exit Sub
        If CB_S8.SelectedIndex = -1 Then Exit Sub
        ' Level count; with a single level there is no CB_S7 to fill, and only the resets below
        ' run.
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 1 < cont Then
            CB_S7.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Keeps rows whose level-0 code equals the pick, written unquoted as a number; a pick
            ' with code 12 gives the level-0 code column name in brackets, followed by =12.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]=" & CB_S8.SelectedValue & ""
            cargaDatos = True
            ' CopyToDataTable throws InvalidOperationException if no row matches the filter.
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            ' The level-1 name and its code column become CB_S7's display and value members.
            FieldEstaciones(0) = DT_Contenido.Columns.Item(1).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(1 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S7.DataSource = DT_aux
            CB_S7.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S7.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        ' Runs even when CB_S7 was not rebound.
        FindWidthForDropDown(CB_S7)
        ' Every lower level is deselected and unbound, so a stale pick never mixes with the new
        ' one; deselecting fires each handler, which returns at its -1 check.
        CB_S7.SelectedIndex = -1
        CB_S6.SelectedIndex = -1
        CB_S6.DataSource = Nothing
        CB_S5.SelectedIndex = -1
        CB_S5.DataSource = Nothing
        CB_S4.SelectedIndex = -1
        CB_S4.DataSource = Nothing
        CB_S3.SelectedIndex = -1
        CB_S3.DataSource = Nothing
        CB_S2.SelectedIndex = -1
        CB_S2.DataSource = Nothing
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
        '
        'Cambiar la etiqueta del segundo desplegable segun interese
        If LectorDatos.CodFecha = eVAR_FECHA.TIEMPO_CONJUNTO Then
            ' In TIEMPO_CONJUNTO mode the second and third captions depend on the chosen type. The
            ' fallback reads captions 1 and 2, so this mode needs at least three levels.
            If CB_S8.Text.ToString() = "Toma Demanda" Then
                LB_S7.Text = "Nombre de la Demanda"
                LB_S6.Text = "Nombre de la Toma"
            ElseIf CB_S8.Text.ToString() = "Parametro Control" Then
                LB_S7.Text = "Nombre del Acuífero"
                LB_S6.Text = "Nombre del Parámetro"
            Else
                Dim Labels As String() = LectorDatos.DameEtiquetasDespleg
                LB_S7.Text = Labels(1)
                LB_S6.Text = Labels(2)
            End If
        End If
        '
        If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
            ' A new pick cancels any monthly view; the controls reappear only through the CB_S6
            ' handler.
            CB_SR_Mensual.Visible = False
            CB_SR_Mensual.Checked = False
            CB_SR_Meses.Visible = False
        End If
    End Sub
    ' CB_S7 - Segundo desplegable
    Private Sub CB_S7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S7.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S7.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 2 < cont Then
            CB_S6.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Matches the codes of levels 0 and 1, written as quoted literals here, for example a
            ' level-0 code of 12 and a level-1 code of 5 give two bracketed column names compared
            ' with '12' and '5'.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            ' The level-2 name and code columns bind CB_S6.
            FieldEstaciones(0) = DT_Contenido.Columns.Item(2).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(2 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S6.DataSource = DT_aux
            CB_S6.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S6.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        FindWidthForDropDown(CB_S6)
        ' Lower levels are reset for the same reason as in the CB_S8 handler.
        CB_S6.SelectedIndex = -1
        CB_S5.SelectedIndex = -1
        CB_S5.DataSource = Nothing
        CB_S4.SelectedIndex = -1
        CB_S4.DataSource = Nothing
        CB_S3.SelectedIndex = -1
        CB_S3.DataSource = Nothing
        CB_S2.SelectedIndex = -1
        CB_S2.DataSource = Nothing
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
        '
        If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
            CB_SR_Mensual.Visible = False
            CB_SR_Mensual.Checked = False
            CB_SR_Meses.Visible = False
        End If
    End Sub
    ' CB_S6 - Tercer desplegable
    Private Sub CB_S6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S6.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S6.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 3 < cont Then
            CB_S5.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Filters on the codes of levels 0 to 2; each deeper handler adds one more clause of
            ' the same form.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(2 + cont).ColumnName & "]='" & CB_S6.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            ' The level-3 name and code columns feed CB_S5.
            FieldEstaciones(0) = DT_Contenido.Columns.Item(3).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(3 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S5.DataSource = DT_aux
            CB_S5.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S5.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        FindWidthForDropDown(CB_S5)
        CB_S5.SelectedIndex = -1
        CB_S4.SelectedIndex = -1
        CB_S4.DataSource = Nothing
        CB_S3.SelectedIndex = -1
        CB_S3.DataSource = Nothing
        CB_S2.SelectedIndex = -1
        CB_S2.DataSource = Nothing
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
        '
        If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
            CB_SR_Mensual.Visible = False
            CB_SR_Mensual.Checked = False
            CB_SR_Meses.Visible = False
            '
            If CB_S8.SelectedValue = 12 Or CB_S8.SelectedValue = 100 Then
                If CB_S6.SelectedValue = 715 Then
                    CB_SR_Mensual.Visible = True
                    CB_SR_Meses.Visible = True
                End If
            End If
        End If
    End Sub
    ' CB_S5 - Cuarto desplegable
    Private Sub CB_S5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S5.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S5.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 4 < cont Then
            CB_S4.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Filters on four levels; the level-4 name and code columns then feed CB_S4.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(2 + cont).ColumnName & "]='" & CB_S6.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(3 + cont).ColumnName & "]='" & CB_S5.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(4).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(4 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S4.DataSource = DT_aux
            CB_S4.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S4.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        ' From this level down, the handlers leave the monthly controls alone and only reset the
        ' remaining levels.
        FindWidthForDropDown(CB_S4)
        CB_S4.SelectedIndex = -1
        CB_S3.SelectedIndex = -1
        CB_S3.DataSource = Nothing
        CB_S2.SelectedIndex = -1
        CB_S2.DataSource = Nothing
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
    End Sub
    ' CB_S4 - Quinto desplegable
    Private Sub CB_S4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S4.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S4.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 5 < cont Then
            CB_S3.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Filters on five levels; the level-5 columns feed CB_S3.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(2 + cont).ColumnName & "]='" & CB_S6.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(3 + cont).ColumnName & "]='" & CB_S5.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(4 + cont).ColumnName & "]='" & CB_S4.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(5).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(5 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S3.DataSource = DT_aux
            CB_S3.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S3.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        FindWidthForDropDown(CB_S3)
        CB_S3.SelectedIndex = -1
        CB_S2.SelectedIndex = -1
        CB_S2.DataSource = Nothing
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
    End Sub
    ' CB_S3 - Sexto desplegable
    Private Sub CB_S3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S3.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S3.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 6 < cont Then
            CB_S2.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Filters on six levels; the level-6 columns feed CB_S2.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(2 + cont).ColumnName & "]='" & CB_S6.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(3 + cont).ColumnName & "]='" & CB_S5.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(4 + cont).ColumnName & "]='" & CB_S4.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(5 + cont).ColumnName & "]='" & CB_S3.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(6).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(6 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S2.DataSource = DT_aux
            CB_S2.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S2.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        FindWidthForDropDown(CB_S2)
        CB_S2.SelectedIndex = -1
        CB_S1.SelectedIndex = -1
        CB_S1.DataSource = Nothing
    End Sub
    ' CB_S2 - Séptimo desplegable
    Private Sub CB_S2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S2.SelectedIndexChanged
        If cargaDatos Then Exit Sub
        If CB_S2.SelectedIndex = -1 Then Exit Sub
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 7 < cont Then
            CB_S1.DataSource = Nothing
            Dim FilterRules As String
            Dim DT_aux As DataTable
            ' Filters on seven levels; the level-7 columns feed CB_S1, the last level, so nothing
            ' further is cleared afterwards.
            FilterRules = "[" & DT_Contenido.Columns.Item(0 + cont).ColumnName & "]='" & CB_S8.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(1 + cont).ColumnName & "]='" & CB_S7.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(2 + cont).ColumnName & "]='" & CB_S6.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(3 + cont).ColumnName & "]='" & CB_S5.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(4 + cont).ColumnName & "]='" & CB_S4.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(5 + cont).ColumnName & "]='" & CB_S3.SelectedValue & "' AND [" & DT_Contenido.Columns.Item(6 + cont).ColumnName & "]='" & CB_S2.SelectedValue & "'"
            cargaDatos = True
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(7).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(7 + cont).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            CB_S1.DataSource = DT_aux
            CB_S1.DisplayMember = DT_aux.Columns.Item(0).ColumnName
            CB_S1.ValueMember = DT_aux.Columns.Item(1).ColumnName
            cargaDatos = False
        End If
        FindWidthForDropDown(CB_S1)
        CB_S1.SelectedIndex = -1
    End Sub
    Private Sub CB_SR_Mensual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_SR_Mensual.CheckedChanged
        ' Ticking enables the month list and clears the chart, so the month curves later added by
        ' anyadirSerie start on an empty chart; unticking only restores the enabling.
        If CB_SR_Mensual.Checked Then
            CB_SR_Meses.Enabled = True
            CB_S6.Enabled = False         ' Inhabilitar la demanda en el caso de las series de reserva en mensual
            GrafPrincipal.LimpiarGrafico()
        Else
            CB_SR_Meses.Enabled = False
            CB_S6.Enabled = True
        End If
    End Sub
    Private Sub BT_Anyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Anyadir.Click
        Me.anyadirSerie()
    End Sub
    Private Sub BT_Sustituir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Sustituir.Click
        ' Clearing first turns the addition into a replacement of every series on the chart.
        GrafPrincipal.LimpiarGrafico()
        Me.anyadirSerie()
    End Sub
    ''' <summary>
    ''' Collects the shown picks, finds the first content row whose code columns equal them, and
    ''' hands that row to the chart; in monthly reserve mode it plots the whole block of rows that
    ''' share the first three names.
    ''' </summary>
    Public Sub anyadirSerie()
        Dim num_campos As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        ' Sized by level count; with no levels the arrays are empty, and the search below finds
        ' nothing.
        Dim Array_nombres(0 To num_campos - 1) As String
        Dim Array_codi_propi(0 To num_campos - 1) As Integer
        '
        Dim cont As Integer = 0
        ' Reads visible combos in GroupBox1.Controls order, the same order used to show them at
        ' load, so entry j holds level j.
        For Each Control As Control In Me.GroupBox1.Controls
            If cont < num_campos Then
                If TypeOf Control Is ComboBox Then
                    If Control.Visible Then
                        ' Any visible level left empty stops the addition, so a partial
                        ' combination never reaches the search.
                        If CType(Control, ComboBox).SelectedIndex = -1 Then
                            MsgBox("Hay algún desplegable sin datos.", , My.Resources.Atencion)
                            Exit Sub
                        End If
                        Array_nombres(cont) = CType(Control, ComboBox).Text.ToString()
                        ' SelectedValue is converted to Integer, so every code column must hold
                        ' whole numbers.
                        Array_codi_propi(cont) = CType(Control, ComboBox).SelectedValue
                        cont += 1
                    End If
                End If
            End If
        Next
        '
        Dim encontrada As Boolean = False
        ' Linear search from the top: codes are compared from the last level backwards, and the
        ' first mismatch ends that row. With three levels and picks 12, 5 and 322, a row needs
        ' 322, 5 and 12 in columns 5, 4 and 3, and the first such row becomes fila.
        Dim fila As Integer = -1
        '
        For i As Integer = 0 To DT_Contenido.Rows.Count - 1
            '
            For j As Integer = (num_campos - 1) To 0 Step -1
                '
                If DT_Contenido.Rows(i).Item(j + num_campos) = Array_codi_propi(j) Then
                    encontrada = True
                Else
                    encontrada = False
                    Exit For
                End If
            Next
            '
            If encontrada Then
                fila = i
                Exit For
            End If
        Next
        '
        If Not encontrada Then
            MsgBox("No se encuentra ninguna serie con esa combinación de resultados para graficar.", , My.Resources.Atencion)
        Else
            ' SI NO es de la serie de reserva, buscar repetidos para avisar
            If LectorDatos.CodFecha <> eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
                ' Builds a filter requiring every picked code, each clause followed by " AND ",
                ' whose last five characters are cut off below.
                Dim Filter As String = ""
                For a As Integer = 0 To num_campos - 1
                    Filter += "[" & DT_Contenido.Columns.Item(a + num_campos).ColumnName & "] = " & Array_codi_propi(a) & " AND "
                Next
                Filter = Filter.Remove(Filter.Length - 5, 5)
                Dim ViewTablaValida As DataView = DT_Contenido.Select(Filter).CopyToDataTable().DefaultView
                ' Duplicates are kept, so the row count equals the number of rows sharing this
                ' code combination; more than one means only the first, fila, is plotted.
                Dim Distinct As Boolean = False
                Dim FieldEstaciones(0) As String
                FieldEstaciones(0) = DT_Contenido.Columns.Item(0).ColumnName
                Dim DT_aux As DataTable = ViewTablaValida.ToTable(Distinct, FieldEstaciones)
                If DT_aux.Rows.Count > 1 Then
                    MsgBox("Hay " & DT_aux.Rows.Count & " series con el mismo nombre, se representará la primera que aparece.", , Nothing)
                End If
            End If
            '
            ' COMPONER EL TÍTULO DEL GRÁFICO CON EL NOMBRE DE LOS DESPLEGABLES
            Dim Titulo As String = ""
            ' Joins the picked names, for example Embalse - Volumen - , then trims the trailing
            ' spaces and dash.
            For j As Integer = 0 To num_campos - 1
                Titulo += Array_nombres(j) + " - "
            Next
            '' QUITAR ALGÚN " - " SOBRANTE AL FINAL DEL TÌTULO
            Titulo = Titulo.TrimEnd(" ")
            Titulo = Titulo.TrimEnd("-")
            Titulo = Titulo.TrimEnd(" ")
            '
            If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
                '
                If Not CB_SR_Mensual.Checked Then GrafPrincipal.LimpiarGrafico()
                ' Counts the rows after fila that share its first three names. The count stops at
                ' the first row that matches on the first two but differs on the third, while rows
                ' differing earlier are skipped without stopping. With fila = 10, rows 11 to 13
                ' matching and row 14 differing only in column 2, the count is 3, and rows 10 to
                ' 13 are plotted, so the block must be contiguous.
                Dim numSerieAdd As Integer = 0            ' Para saber cuantas series de las series reservas se van a graficar
                Dim ContSere As Integer = fila + 1        ' Continuar evaluando la tabla para saber todas las series de reserva que va a haber
                For i As Integer = ContSere To DT_Contenido.Rows.Count - 1
                    If DT_Contenido.Rows(i).Item(0) = DT_Contenido.Rows(fila).Item(0) Then
                        If DT_Contenido.Rows(i).Item(1) = DT_Contenido.Rows(fila).Item(1) Then
                            If DT_Contenido.Rows(i).Item(2) = DT_Contenido.Rows(fila).Item(2) Then
                                numSerieAdd += 1
                            Else
                                Exit For
                            End If
                        End If
                    End If
                Next
                ' With the month list disabled, one series is added per row of the block, each
                ' named by that row's X value.
                If Not CB_SR_Meses.Enabled Then
                    ' Produces numSerieAdd + 1 colours, one for each row from fila to fila +
                    ' numSerieAdd.
                    Call vectorColor(numSerieAdd)
                    Dim contSe As Integer
                    For contSe = 0 To numSerieAdd
                        GrafPrincipal.AnyadirSerie(LectorDatos.DameVectorValoresX(fila + contSe), (fila + contSe))      ' (names, (fila + contSe))
                        ' Series index contSe matches the row offset because the chart was emptied
                        ' above while the monthly checkbox was unticked.
                        GrafPrincipal.Chart1.Series(contSe).Color = vtColores(contSe)
                    Next
                    Dim CodMet As Integer = 0
                    ' Finds the first row whose level-0 and level-2 names equal the picks and
                    ' reads the code in column 2 of DT_Codigos; that code decides chart type and
                    ' Y-axis title below, and stays 0 if no row matches.
                    For i As Integer = 0 To DT_Codigos.Rows.Count - 1
                        If DT_Contenido.Rows(i).Item(0) = CB_S8.Text Then
                            If DT_Contenido.Rows(i).Item(2) = CB_S6.Text Then
                                CodMet = DT_Codigos.Rows(i).Item(2)
                                Exit For
                            End If
                        End If
                    Next
                    '
                    Select Case CodMet
                        ' These codes stack the series as areas, reverse the legend order and
                        ' title the Y axis Probabilidad; codes not listed leave the chart style
                        ' unchanged.
                        Case 712, 714, 716, 718, 422
                            Dim j As Integer
                            For j = 0 To GrafPrincipal.Chart1.Series.Count - 1
                                GrafPrincipal.Chart1.Series(j).ChartType = DataVisualization.Charting.SeriesChartType.StackedArea
                            Next
                            GrafPrincipal.Chart1.Legends.Item(0).LegendItemOrder = DataVisualization.Charting.LegendItemOrder.ReversedSeriesOrder
                            GrafPrincipal.ModuleEdicion.CB_Series.SelectedIndex = 0
                            GrafPrincipal.TituloEjeY = "Probabilidad"
                        Case 711, 715
                            GrafPrincipal.TituloEjeY = "Volumen"
                        Case 713, 717
                            GrafPrincipal.TituloEjeY = "Déficit"
                    End Select
                    '
                    GrafPrincipal.TítuloPrincipal = Titulo
                Else
                    Try   'Buscar si ya se ha añadido alguna serie con ese nombre
                        ' The series is named after the selected month; adding a name already in
                        ' the chart throws, which is how a repeated month is detected.
                        GrafPrincipal.Chart1.Series.Add(CB_SR_Meses.SelectedItem)
                    Catch ex As Exception
                        MsgBox("Ya ha añadido esta serie.", , Nothing)
                        Exit Sub
                    End Try
                    '
                    Dim k As Integer = GrafPrincipal.Chart1.Series.Count() - 1
                    '
                    LectorDatos.TipoSerie = Charter_Grafico.TipoSeries.SerieString  ' Cambiar el valor del tipo ya que se va a hacer serie XY
                    GrafPrincipal.Chart1.Series(k).XValueType = DataVisualization.Charting.ChartValueType.Auto
                    GrafPrincipal.Chart1.ChartAreas(0).AxisX.LabelStyle.Format = ""
                    For i As Integer = 0 To numSerieAdd
                        Dim VectDat As String() = LectorDatos(fila + i)
                        ' Each block row adds one point: X is 100 minus the row's X value and Y is
                        ' that row's entry for the chosen month, so row arrays must follow the
                        ' order of the month list. An X value of 25 plots at 75.
                        GrafPrincipal.Chart1.Series(k).Points.AddXY((100 - LectorDatos.DameVectorValoresX(fila + i)), VectDat(CB_SR_Meses.SelectedIndex))
                    Next
                    GrafPrincipal.CargarSeriesEdicion("")
                    '
                    GrafPrincipal.Chart1.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Number
                    ' The title uses the CB_S7 name, since this curve spans the whole block rather
                    ' than one combination.
                    GrafPrincipal.TítuloPrincipal = "Probabilidad de no excedencia en " + CB_S7.Text
                    GrafPrincipal.TituloEjeX = "Probabilidad"
                    GrafPrincipal.TituloEjeY = "Volumen"

                    '
                    GrafPrincipal.Chart1.Series(k).BorderWidth = 2
                    GrafPrincipal.Chart1.Series(k).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    GrafPrincipal.Chart1.Series(k).ToolTip = ("#VALX - #VALY")
                    GrafPrincipal.Chart1.Series(k).ChartArea = "ChartArea1"
                    '
                    GrafPrincipal.BT_Refresh.Enabled = False
                    GrafPrincipal.BT_Table.Enabled = False
                End If
            Else
                ' Outside monthly mode a single series is added from fila, named by the composed
                ' title.
                If Not fila = -1 Then GrafPrincipal.AnyadirSerie(Titulo, fila)              ' (names, fila)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the open-list width to the larger of the control width and the widest item text
    ''' measured with the combo's font; an empty combo keeps the control width.
    ''' </summary>
    Private Sub FindWidthForDropDown(ByVal ComboBox As ComboBox)
        Dim width As Integer
        Dim g As Graphics = ComboBox.CreateGraphics()
        ' Bound combos hold DataRowView items whose DisplayMember column gives the text; otherwise
        ' items are cast directly to String.
        Dim useProperty As Boolean = Not (ComboBox.DataSource Is Nothing OrElse ComboBox.DisplayMember = "")
        Dim texto As String
        Dim scrollWidth As Integer = ComboBox.Width
        For i As Integer = 0 To ComboBox.Items.Count - 1
            'obtains the maximum width that can take
            If useProperty Then
                texto = DirectCast(DirectCast(ComboBox.Items(i), DataRowView).Item(ComboBox.DisplayMember), String)
            Else
                texto = DirectCast(ComboBox.Items(i), String)
            End If
            width = CInt(g.MeasureString(texto, ComboBox.Font).Width)
            If width > scrollWidth Then
                scrollWidth = width
            End If
        Next
        ComboBox.DropDownWidth = scrollWidth
        g.Dispose()
    End Sub
    ''
    Sub vectorColor(ByVal numSeries As Integer)
        ' Builds numSeries + 1 colours, one per plotted series, running from red through yellow,
        ' green and cyan to blue. Example: numSeries = 4 gives dive = 255 and the colours
        ' (200,0,0), (255,255,0), (0,255,0), (0,255,255), (0,0,255).
        ReDim vtColores(0 To numSeries)
        Dim Rojo As Integer = 255
        Dim Verde As Integer = 0
        Dim Azul As Integer = 0
        vtColores(0) = Color.FromArgb(200, Verde, Azul)
        ' A single series gets only the dark red first colour.
        If numSeries = 0 Then Exit Sub
        '
        Dim divCol As Long = (256 * 4) - 4
        Dim dive As Double = divCol / (numSeries)
        '
        Dim div1 As Long = Fix(255 / dive)
        Dim res1 As Long = (255 - (dive * div1))
        Dim div2 As Long = Fix((255 + res1) / dive)
        Dim res2 As Long = (255 + res1) - (dive * div2)
        Dim div3 As Long = Fix((255 + res2) / dive)
        Dim res3 As Long = (255 + res2) - (dive * div3)
        Dim div4 As Long = Fix((255 + res3) / dive)
        Dim res4 As Long = (255 + res3) - (dive * div4)
        '
        'Primer tramo (B)
        Dim j As Long
        ' Ramp 1 raises green while red stays at 255.
        For j = 1 To div1
            Verde = dive * j
            vtColores(j) = Color.FromArgb(Fix(Rojo), Fix(Verde), Fix(Azul))
        Next
        'Segundo tramo (R)
        Verde = 255
        ' Ramp 2 lowers red while green stays at 255, starting from the distance carried over from
        ' ramp 1.
        For j = 0 To div2 - 1
            Rojo = (255 - (dive - res1) - (dive * j))
            vtColores(div1 + j + 1) = Color.FromArgb(Fix(Rojo), Fix(Verde), Fix(Azul))
        Next
        'Tercer tramo (V)
        Rojo = 0
        ' Ramp 3 raises blue while green stays at 255.
        For j = 0 To div3 - 1
            Azul = ((dive * j) + dive - res2)
            vtColores(div1 + j + div2 + 1) = Color.FromArgb(Fix(Rojo), Fix(Verde), Fix(Azul))
        Next
        'Cuarto tramo (B)
        Azul = 255
        ' Ramp 4 lowers green while blue stays at 255; it stops one slot short because the final
        ' slot is set to pure blue below.
        For j = 0 To div4 - 2
            Verde = (255 - (dive * j) - (dive - res3))
            vtColores(j + div1 + div2 + div3 + 1) = Color.FromArgb(Fix(Rojo), Fix(Verde), Fix(Azul))
        Next
        vtColores(numSeries) = Color.FromArgb(0, 0, 255)
    End Sub
    ' Nuevo para el aquatool
    Public Sub seleccionarCB()
        ' parámetros
        If CB_S8.SelectedIndex = -1 Then Exit Sub
        '
        ' Activar los campos de la serie
        BuscarRepetidos(CB_S8.SelectedItem.ToString())
        ''
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length()
        '
        If 1 < cont Then
            ' Runs after BuscarRepetidos has warned about duplicate name combinations for the
            ' chosen type. Unlike the data-bound handlers, CB_S7 is filled with plain strings: the
            ' filter compares the level-0 display name, quoted, and each distinct name pair adds
            ' its level-1 name.
            CB_S7.Items.Clear()
            Dim FilterRules As String
            Dim DT_aux As DataTable
            FilterRules = "[" & DT_Contenido.Columns.Item(0).ColumnName & "]='" & CB_S8.SelectedItem & "'"
            Dim ViewTablaValida As DataView = DT_Contenido.Select(FilterRules).CopyToDataTable().DefaultView
            Dim DistinctTable As Boolean = True
            Dim FieldEstaciones(1) As String
            FieldEstaciones(0) = DT_Contenido.Columns.Item(0).ColumnName
            FieldEstaciones(1) = DT_Contenido.Columns.Item(1).ColumnName
            DT_aux = ViewTablaValida.ToTable(DistinctTable, FieldEstaciones)
            For b = 0 To DT_aux.Rows.Count - 1
                CB_S7.Items.Add(DT_aux.Rows(b).Item(1).ToString())
            Next
        End If
        ' All lower levels are deselected and emptied, then the captions and monthly controls are
        ' reset as in the CB_S8 handler.
        CB_S7.SelectedIndex = -1
        CB_S6.SelectedIndex = -1
        CB_S6.Items.Clear()
        CB_S5.SelectedIndex = -1
        CB_S5.Items.Clear()
        CB_S4.SelectedIndex = -1
        CB_S4.Items.Clear()
        CB_S3.SelectedIndex = -1
        CB_S3.Items.Clear()
        CB_S2.SelectedIndex = -1
        CB_S2.Items.Clear()
        CB_S1.SelectedIndex = -1
        CB_S1.Items.Clear()
        '
        'Cambia la etiqueta del segundo desplegable segun interese
        If LectorDatos.CodFecha = eVAR_FECHA.TIEMPO_CONJUNTO Then
            If CB_S8.Text.ToString() = "Toma Demanda" Then
                LB_S7.Text = "Nombre de la Demanda"
                LB_S6.Text = "Nombre de la Toma"
            ElseIf CB_S8.Text.ToString() = "Parametro Control" Then
                LB_S7.Text = "Nombre del Acuífero"
                LB_S6.Text = "Nombre del Parámetro"
            Else
                Dim Labels As String() = LectorDatos.DameEtiquetasDespleg
                LB_S7.Text = Labels(1)
                LB_S6.Text = Labels(2)
            End If
        End If
        '
        If LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
            CB_SR_Mensual.Visible = False
            CB_SR_Mensual.Checked = False
            CB_SR_Meses.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Looks through the rows of the given type for two rows with identical names in all remaining
    ''' levels, and warns once at the first such pair; in monthly reserve mode no warning is shown
    ''' and the search runs to the end.
    ''' </summary>
    Public Sub BuscarRepetidos(ByVal nombreCol1 As String)
        ''buscar todos los repetidos y mirar si los codigos son iguales.
        Dim cont As Integer = LectorDatos.DameEtiquetasDespleg.Length() - 2
        Dim valores(0 To cont) As String
        Dim iguales As Boolean = False
        '
        For i As Integer = 0 To DT_Contenido.Rows.Count - 1
            ''cargo el array con los datos
            If DT_Contenido.Rows(i).Item(0).ToString = nombreCol1 Then
                For j = 0 To cont
                    valores(j) = DT_Contenido.Rows(i).Item(j + 1).ToString
                Next
                '' ya he cargado el vector, ahora ver si están las 3 en la misma linea
                For f = i + 1 To DT_Contenido.Rows.Count - 1
                    ' Only later rows are checked, so each pair is compared once.
                    If DT_Contenido.Rows(f).Item(0).ToString = nombreCol1 Then
                        For k As Integer = 0 To cont
                            If DT_Contenido.Rows(f).Item(k + 1).ToString = valores(k) Then
                                iguales = True
                            Else
                                iguales = False
                                Exit For
                            End If
                        Next
                        ' iguales is true only when no column differed, because any mismatch sets
                        ' it false and leaves the loop.
                        If iguales = True Then
                            If Not LectorDatos.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL Then
                                MsgBox("Hay almenos una combinación de resultados con el mismo nombre. Se representará la primera serie con dicha combinación.", vbInformation, My.Resources.Atencion)
                                Exit Sub
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Sub
End Class
