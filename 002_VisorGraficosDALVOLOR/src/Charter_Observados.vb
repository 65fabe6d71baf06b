''' <summary>
''' Lets the user pick one observed-data series through a chain of up to eight dropdowns and hands
''' it to the linked Charter_Grafico. AsignarDatos must run before Charter_Observados_Load or any
''' handler, because every path reads LectorDatos; adding a series also needs AsignarGrafico.
''' Charter_Observados_Load shows one label and dropdown per entry of the label list, caches the
''' content table in DT_Contenido and fills only the first dropdown. Each SelectedIndexChanged
''' handler from CB_S8 down to CB_S2 then fills the next level from rows matching all choices above
''' it and clears the levels below. anyadir finds the first row matching every choice and passes its
''' offset index to the chart.
''' </summary>
Public Class Charter_Observados
    ''' <summary>
    ''' Chart that receives the chosen series; BT_Sustituir clears it and anyadir adds to it.
    ''' </summary>
    Dim GrafPrincipal As Charter_Grafico
    ''' <summary>
    ''' Source of the label list, the content table, CodFecha, MatrixValores and the file path slot;
    ''' it must be set through AsignarDatos before loading or any dropdown handler runs.
    ''' </summary>
    Dim LectorDatos As ControlDatos
    ''' <summary>
    ''' Content rows, one column per dropdown level in order; replaced on each load and read by
    ''' every handler, BuscarRepetidos and anyadir.
    ''' </summary>
    Dim DT_Contenido As New DataTable
    ''' <summary>
    ''' Position in the RandomColor rotation, kept across calls for the life of this instance.
    ''' </summary>
    Private colornumber As Integer = 0

    Public WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(ByVal Value As Charter_Grafico)
            GrafPrincipal = Value
            ' Gives the chart a reference back to this instance, so the two are linked both ways
            ' from here.
            GrafPrincipal.AsignarObservados = Me
        End Set
    End Property

    Public WriteOnly Property AsignarDatos() As ControlDatos
        Set(ByVal Value As ControlDatos)
            LectorDatos = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the panel from LectorDatos and is rerun after a new file is read, so it first hides
    ''' and empties everything a previous load showed. Visibility, captions and filling all follow
    ''' the order of GB_Observados.Controls. The handlers read CB_S8 as column 0, CB_S7 as column 1
    ''' and so on, so that order has to match.
    ''' </summary>
    Public Sub Charter_Observados_Load()
        DT_Contenido = New DataTable
        For Each control As Control In Me.GB_Observados.Controls
            If TypeOf (control) Is ComboBox Then DirectCast(control, ComboBox).Visible = False
            If TypeOf (control) Is Label Then DirectCast(control, Label).Visible = False
        Next
        For Each control As Control In Me.GB_Observados.Controls
            If TypeOf (control) Is ComboBox Then
                ' Clearing the selection before the items lets each handler's -1 guard stop the
                ' cascade instead of reading a stale choice.
                DirectCast(control, ComboBox).SelectedIndex = -1
                DirectCast(control, ComboBox).Items.Clear()
            End If
        Next

        Dim ListaEtiquetasDespleg As String() = LectorDatos.DameEtiquetasDespleg_Obs() ' Obtener etiquetas 
        Dim NumeroEtiquetasDespleg As Integer
        Try ' Si no existe será ==Nothing
            ' A Nothing label list makes .Length throw. The catch treats that as no observed file
            ' loaded yet: it shows the link to load one and hides the add button.
            NumeroEtiquetasDespleg = ListaEtiquetasDespleg.Length
        Catch ex As Exception
            LL_Observados.Visible = True
            BT_Add.Visible = False
            Exit Sub
        End Try
        ' With a zero-length list the add button keeps whatever visibility it had before this
        ' load.
        If NumeroEtiquetasDespleg > 0 Then BT_Add.Visible = True

        ' Shows the first N dropdowns and the first N labels other than LL_Observados, in Controls
        ' order; with three entries, three of each become visible and the rest stay hidden from
        ' the first loop.
        Dim counter_combo As Integer = 1
        Dim counter_label As Integer = 1
        For Each control As Control In Me.GB_Observados.Controls
            If counter_combo <= NumeroEtiquetasDespleg Then
                If TypeOf (control) Is ComboBox Then
                    DirectCast(control, ComboBox).Visible = True
                    counter_combo = counter_combo + 1
                End If
            End If
            If counter_label <= NumeroEtiquetasDespleg Then
                If TypeOf (control) Is Label Then
                    If Not DirectCast(control, Label).Name = "LL_Observados" Then
                        DirectCast(control, Label).Visible = True
                        counter_label = counter_label + 1
                    End If
                End If
            End If
        Next

        ' Captions go to visible labels in the same order, so the z-th visible label gets the z-th
        ' entry of the list.
        Dim z As Integer = 0
        For Each control As Control In Me.GB_Observados.Controls
            If z <= ListaEtiquetasDespleg.Length - 1 Then
                If TypeOf (control) Is Label Then
                    If CType(control, Label).Visible = True Then
                        If Not DirectCast(control, Label).Name = "LL_Observados" Then
                            DirectCast(control, Label).Text = ListaEtiquetasDespleg(z)
                            z = z + 1
                        End If
                    End If
                End If
            End If
        Next

        ' Each row is one available series; column k holds its value for dropdown level k.
        DT_Contenido = LectorDatos.DameContenidoDespleg_obs()

        Dim repe As Boolean = False
        Dim counter_columna As Integer = 0
        For Each control As Control In Me.GB_Observados.Controls
            ' Only the first ComboBox met is filled here, with column 0; deeper levels wait for
            ' the cascade handlers.
            If counter_columna < 1 Then   'Columna1
                If TypeOf (control) Is ComboBox Then
                    For i = 0 To DT_Contenido.Rows.Count - 1 'FILA
                        ' The distinct-value check runs only when more than one dropdown is shown;
                        ' with a single level every row's value is added as it is.
                        If Not NumeroEtiquetasDespleg = 1 Then
                            ' repe ends true only when an existing item equals this row's value,
                            ' and the loop rewrites it on every mismatch, so the verdict belongs
                            ' to the current row.
                            For j = 0 To DirectCast(control, ComboBox).Items.Count - 1
                                If CType(control, ComboBox).Items.Item(j).ToString = DT_Contenido.Rows(i).Item(counter_columna).ToString Then
                                    repe = True
                                    Exit For
                                Else
                                    repe = False
                                End If
                            Next
                            If repe = False Then DirectCast(control, ComboBox).Items.Add(DT_Contenido.Rows(i).Item(counter_columna).ToString)
                        Else
                            DirectCast(control, ComboBox).Items.Add(DT_Contenido.Rows(i).Item(counter_columna).ToString)
                        End If
                    Next
                    counter_columna = counter_columna + 1
                End If
            End If
        Next

        ' Widened after filling so each dropdown list fits its longest entry.
        For Each control As Control In Me.GB_Observados.Controls
            If TypeOf (control) Is ComboBox Then
                FindWidthForDropDown(DirectCast(control, ComboBox))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Warns once if a later row repeats the whole combination of an earlier row whose first column
    ''' is nombreCol1. With rows (X,a,b) and (X,a,b), the message appears. With (X,a,b) and (X,a,c),
    ''' it does not.
    ''' </summary>
    Public Sub BuscarRepetidos(ByVal nombreCol1 As String)
        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        ' Holds columns 1 to N-1 of a candidate row. With a single level the array is empty, the
        ' comparison loop never sets _repe, and no warning can appear.
        Dim _value(NumeroEtiquetasDespleg - 2) As String
        Dim _repe As Boolean = False
        For i = 0 To DT_Contenido.Rows.Count - 1
            If DT_Contenido.Rows(i).Item(0).ToString() = nombreCol1 Then
                For k = 0 To NumeroEtiquetasDespleg - 2
                    _value(k) = DT_Contenido.Rows(i).Item(k + 1).ToString()
                Next
                For j = i + 1 To DT_Contenido.Rows.Count - 1
                    If DT_Contenido.Rows(j).Item(0).ToString() = nombreCol1 Then
                        For k = 0 To NumeroEtiquetasDespleg - 2
                            ' In this single-line If the Exit For belongs to the Else branch, so
                            ' the scan stops at the first differing column and _repe stays true
                            ' only if all columns matched.
                            If DT_Contenido.Rows(j).Item(k + 1).ToString() = _value(k) Then _repe = True Else _repe = False : Exit For
                        Next
                        ' Exit Sub makes the warning appear at most once per call, even if several
                        ' groups repeat.
                        If _repe Then MsgBox("Hay almenos una combinación de resultados con el mismo nombre. Se representará la primera serie con dicha combinación.", MsgBoxStyle.Information, My.Resources.Atencion) : Exit Sub
                    End If
                Next
            End If
        Next
    End Sub

#Region "Observados"
    ''' <summary>
    ''' First step of the cascade: a choice in CB_S8 triggers the repeat warning, fills CB_S7 with
    ''' the distinct column-1 values of rows whose column 0 matches, and empties every level below.
    ''' </summary>
    Private Sub CB_S8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S8.SelectedIndexChanged
        ' Clearing a selection elsewhere in the cascade sets SelectedIndex to -1 and raises this
        ' event; returning here keeps that from rebuilding lists or reading a missing
        ' SelectedItem.
        If CB_S8.SelectedIndex = -1 Then Exit Sub

        BuscarRepetidos(CB_S8.SelectedItem.ToString())

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        ' Column 1 exists only when there are at least two levels; with a single level there is
        ' nothing to fill below.
        If 1 < NumeroEtiquetasDespleg Then
            CB_S7.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    For c = 0 To CB_S7.Items.Count - 1
                        If CB_S7.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(1).ToString Then valuefound = True
                    Next
                    If valuefound = False Then CB_S7.Items.Add(DT_Contenido.Rows(i).Item(1).ToString)
                    ' valuefound is only ever set true inside the scan, so it is reset after each
                    ' row.
                    valuefound = False
                End If
            Next
        End If


        ' Every level below loses its selection and items, so a deeper choice made under the old
        ' value cannot survive a change here. Each reset raises that combo's event, which stops at
        ' its own -1 guard.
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
        ' When CodFecha is -11, the captions of the second and third levels depend on the chosen
        ' value. Two fixed values get fixed captions, and any other value takes them back from
        ' entries 1 and 2 of the label list.
        If LectorDatos.CodFecha = -11 Then
            If CB_S8.SelectedItem.ToString = "Toma Demanda" Then
                LB_S7.Text = "Nombre de la Demanda"
                LB_S6.Text = "Nombre de la Toma"
            ElseIf CB_S8.SelectedItem.ToString = "Parametro Control" Then
                LB_S7.Text = "Nombre del Acuífero"
                LB_S6.Text = "Nombre del Parámetro"
            Else
                Dim _value As String() = LectorDatos.DameEtiquetasDespleg_Obs()
                LB_S7.Text = _value(1)
                LB_S6.Text = _value(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same step one level down: CB_S7 fills CB_S6 from column 2 of rows matching both CB_S8 and
    ''' CB_S7; the 2 &lt; N test requires a third level.
    ''' </summary>
    Private Sub CB_S7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S7.SelectedIndexChanged
        If CB_S7.SelectedIndex = -1 Then Exit Sub
        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 2 < NumeroEtiquetasDespleg Then
            CB_S6.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        For c = 0 To CB_S6.Items.Count - 1
                            If CB_S6.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(2).ToString Then valuefound = True
                        Next
                        If valuefound = False Then CB_S6.Items.Add(DT_Contenido.Rows(i).Item(2).ToString)
                        valuefound = False
                    End If
                End If
            Next
        End If

        ' Clears CB_S5 to CB_S1 and leaves CB_S6 with its new items and no selection.
        CB_S6.SelectedIndex = -1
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
    End Sub

    ''' <summary>
    ''' Fills CB_S5 with column 3 from rows matching the first three choices, when there are at
    ''' least four levels. For example, with rows (A,x,p,1), (A,x,p,2) and (A,x,q,3) and choices A,
    ''' x and p, CB_S5 gets 1 and 2.
    ''' </summary>
    Private Sub CB_S6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S6.SelectedIndexChanged
        If CB_S6.SelectedIndex = -1 Then Exit Sub

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 3 < NumeroEtiquetasDespleg Then
            CB_S5.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        If DT_Contenido.Rows(i).Item(2).ToString() = CB_S6.SelectedItem.ToString() Then
                            For c = 0 To CB_S5.Items.Count - 1
                                If CB_S5.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(3).ToString Then valuefound = True
                            Next
                            If valuefound = False Then CB_S5.Items.Add(DT_Contenido.Rows(i).Item(3).ToString)
                            valuefound = False
                        End If
                    End If
                End If
            Next
        End If

        CB_S5.SelectedIndex = -1
        CB_S4.SelectedIndex = -1
        CB_S4.Items.Clear()
        CB_S3.SelectedIndex = -1
        CB_S3.Items.Clear()
        CB_S2.SelectedIndex = -1
        CB_S2.Items.Clear()
        CB_S1.SelectedIndex = -1
        CB_S1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Fills CB_S4 with column 4 from rows matching the first four choices, needing at least five
    ''' levels, then clears CB_S3 to CB_S1.
    ''' </summary>
    Private Sub CB_S5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S5.SelectedIndexChanged
        If CB_S5.SelectedIndex = -1 Then Exit Sub

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 4 < NumeroEtiquetasDespleg Then
            CB_S4.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        If DT_Contenido.Rows(i).Item(2).ToString() = CB_S6.SelectedItem.ToString() Then
                            If DT_Contenido.Rows(i).Item(3).ToString() = CB_S5.SelectedItem.ToString() Then
                                For c = 0 To CB_S4.Items.Count - 1
                                    If CB_S4.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(4).ToString Then valuefound = True
                                Next
                                If valuefound = False Then CB_S4.Items.Add(DT_Contenido.Rows(i).Item(4).ToString)
                                valuefound = False
                            End If
                        End If
                    End If
                End If
            Next
        End If

        CB_S4.SelectedIndex = -1
        CB_S3.SelectedIndex = -1
        CB_S3.Items.Clear()
        CB_S2.SelectedIndex = -1
        CB_S2.Items.Clear()
        CB_S1.SelectedIndex = -1
        CB_S1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Fills CB_S3 from column 5 once five choices match and six levels exist.
    ''' </summary>
    Private Sub CB_S4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S4.SelectedIndexChanged
        If CB_S4.SelectedIndex = -1 Then Exit Sub

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 5 < NumeroEtiquetasDespleg Then
            CB_S3.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        If DT_Contenido.Rows(i).Item(2).ToString() = CB_S6.SelectedItem.ToString() Then
                            If DT_Contenido.Rows(i).Item(3).ToString() = CB_S5.SelectedItem.ToString() Then
                                If DT_Contenido.Rows(i).Item(4).ToString() = CB_S4.SelectedItem.ToString() Then
                                    For c = 0 To CB_S3.Items.Count - 1
                                        If CB_S3.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(5).ToString Then valuefound = True
                                    Next
                                    If valuefound = False Then CB_S3.Items.Add(DT_Contenido.Rows(i).Item(5).ToString)
                                    valuefound = False
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        CB_S3.SelectedIndex = -1
        CB_S2.SelectedIndex = -1
        CB_S2.Items.Clear()
        CB_S1.SelectedIndex = -1
        CB_S1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Fills CB_S2 from column 6 when seven levels exist and six choices match.
    ''' </summary>
    Private Sub CB_S3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S3.SelectedIndexChanged
        If CB_S3.SelectedIndex = -1 Then Exit Sub

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 6 < NumeroEtiquetasDespleg Then
            CB_S2.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        If DT_Contenido.Rows(i).Item(2).ToString() = CB_S6.SelectedItem.ToString() Then
                            If DT_Contenido.Rows(i).Item(3).ToString() = CB_S5.SelectedItem.ToString() Then
                                If DT_Contenido.Rows(i).Item(4).ToString() = CB_S4.SelectedItem.ToString() Then
                                    If DT_Contenido.Rows(i).Item(5).ToString() = CB_S3.SelectedItem.ToString() Then
                                        For c = 0 To CB_S2.Items.Count - 1
                                            If CB_S2.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(6).ToString Then valuefound = True
                                        Next
                                        If valuefound = False Then CB_S2.Items.Add(DT_Contenido.Rows(i).Item(6).ToString)
                                        valuefound = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        CB_S2.SelectedIndex = -1
        CB_S1.SelectedIndex = -1
        CB_S1.Items.Clear()
    End Sub

    ''' <summary>
    ''' Last filling step: CB_S1 gets column 7 when all eight levels exist. CB_S1 is the deepest
    ''' level, so afterwards only its selection is reset.
    ''' </summary>
    Private Sub CB_S2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_S2.SelectedIndexChanged
        If CB_S2.SelectedIndex = -1 Then Exit Sub

        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        If 7 < NumeroEtiquetasDespleg Then
            CB_S1.Items.Clear()
            Dim valuefound As Boolean = False
            For i = 0 To DT_Contenido.Rows.Count - 1
                If DT_Contenido.Rows(i).Item(0).ToString() = CB_S8.SelectedItem.ToString() Then
                    If DT_Contenido.Rows(i).Item(1).ToString() = CB_S7.SelectedItem.ToString() Then
                        If DT_Contenido.Rows(i).Item(2).ToString() = CB_S6.SelectedItem.ToString() Then
                            If DT_Contenido.Rows(i).Item(3).ToString() = CB_S5.SelectedItem.ToString() Then
                                If DT_Contenido.Rows(i).Item(4).ToString() = CB_S4.SelectedItem.ToString() Then
                                    If DT_Contenido.Rows(i).Item(5).ToString() = CB_S3.SelectedItem.ToString() Then
                                        If DT_Contenido.Rows(i).Item(6).ToString() = CB_S2.SelectedItem.ToString() Then
                                            For c = 0 To CB_S1.Items.Count - 1
                                                If CB_S1.Items.Item(c).ToString = DT_Contenido.Rows(i).Item(7).ToString Then valuefound = True
                                            Next
                                            If valuefound = False Then CB_S1.Items.Add(DT_Contenido.Rows(i).Item(7).ToString)
                                            valuefound = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

        CB_S1.SelectedIndex = -1
    End Sub

    Private Sub BT_Addnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Add.Click
        anyadir()
    End Sub

    ''' <summary>
    ''' Replaces rather than adds. The chart is cleared first and stays cleared even when anyadir
    ''' then stops at one of its messages.
    ''' </summary>
    Private Sub BT_Sustituir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_Sustituir.Click
        GrafPrincipal.LimpiarGrafico()
        anyadir()
    End Sub

    ''' <summary>
    ''' Reads the visible dropdowns in Controls order, so Valuescbx(k) lines up with column k. It
    ''' stops with a message if any shown level has no choice.
    ''' </summary>
    Sub anyadir()
        Dim NumeroEtiquetasDespleg As Integer = LectorDatos.DameEtiquetasDespleg_Obs().Length
        'Obtener etiquetas () 
        Dim Valuescbx(NumeroEtiquetasDespleg - 1) As String
        Dim acumulador As Integer = 0
        For Each control As Object In Me.GB_Observados.Controls
            If acumulador < NumeroEtiquetasDespleg Then
                If TypeOf (control) Is ComboBox Then
                    If CType(control, ComboBox).Visible = True Then
                        If CType(control, ComboBox).SelectedIndex = -1 Then MsgBox("Hay algún desplegable sin datos.", MsgBoxStyle.OkOnly, My.Resources.Atencion) : Exit Sub
                        Valuescbx(acumulador) = CType(control, ComboBox).SelectedItem.ToString()
                        acumulador = acumulador + 1
                    End If
                End If
            End If
        Next

        ' Takes the first row whose columns 0 to N-1 all equal the choices, comparing from the
        ' last column back and leaving at the first mismatch. With no rows, found stays false and
        ' the not-found message shows.
        Dim found As Boolean = False
        Dim SerieSeleccionada As Integer = -1
        For i = 0 To DT_Contenido.Rows.Count - 1
            For k = NumeroEtiquetasDespleg - 1 To 0 Step -1
                If DT_Contenido.Rows(i).Item(k) = Valuescbx(k) Then found = True Else found = False : Exit For
            Next
            If found Then
                SerieSeleccionada = i
                Exit For
            End If
        Next
        If Not found Then
            MsgBox("No se encuentra ninguna serie con esa combinación de resultados para graficar.", MsgBoxStyle.OkOnly, My.Resources.Atencion)
        Else
            ' The series name joins the choices with " - " and strips the trailing separator: A
            ' and B give "A - B - ", then "A - B -", then "A - B ", and finally "A - B".
            Dim nam As String = ""
            For j = 0 To NumeroEtiquetasDespleg - 1
                nam = nam & Valuescbx(j) & " - "
            Next
            nam = nam.TrimEnd(" "c) 'Se borra un espacion al final
            nam = nam.TrimEnd("-"c)
            nam = nam.TrimEnd(" "c)
            If Not SerieSeleccionada = -1 Then
                ' Offsets the row index by the first dimension of MatrixValores, so observed rows
                ' are numbered after those entries. With 12 there and row 3 matched, AnyadirSerie
                ' receives 15.
                SerieSeleccionada = SerieSeleccionada + LectorDatos.MatrixValores.GetLength(0)
                GrafPrincipal.AnyadirSerie(nam, SerieSeleccionada)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the drop-down list width to the widest measured item text in the combo's font, never
    ''' below the combo's own width. With width 120 and items measuring 90 and 180, DropDownWidth
    ''' becomes 180. Data-bound items are read through DisplayMember, others as plain strings.
    ''' </summary>
    Private Sub FindWidthForDropDown(ByVal ComboBox As ComboBox)
        Dim g As Graphics = ComboBox.CreateGraphics()
        Dim UsingDataSource As Boolean = (ComboBox.DataSource IsNot Nothing AndAlso ComboBox.DisplayMember <> "")
        Dim s As String
        Dim ItemWidth As Integer
        Dim Width As Integer = ComboBox.Width
        For wInfo As Integer = 0 To ComboBox.Items.Count - 1
            If UsingDataSource Then
                s = CType(CType(ComboBox.Items(wInfo), DataRowView).Item(ComboBox.DisplayMember), String)
            Else
                s = CType(ComboBox.Items(wInfo), String)
            End If
            Dim Size As SizeF = g.MeasureString(s, ComboBox.Font)
            ItemWidth = CInt(Size.Width)
            If ItemWidth > Width Then Width = ItemWidth
        Next
        ComboBox.DropDownWidth = Width
        ' The Graphics from CreateGraphics is released once measuring is done.
        g.Dispose()
    End Sub

    Private Sub LL_Observados_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LL_Observados.LinkClicked
        CargarObservados()
    End Sub

    ''' <summary>
    ''' Asks for an observed-results file. If LectorDatos accepts it, the path is recorded on the
    ''' chart and the dropdowns are rebuilt.
    ''' </summary>
    Public Sub CargarObservados()
        Dim openFileDialog As New OpenFileDialog
        With openFileDialog
            .Title = My.Resources.AbrirArchiv
            If .ShowDialog() = DialogResult.OK Then
                LectorDatos.RutaArchivResult(1) = .FileName
            Else
                Exit Sub
            End If
        End With

        ' The file path is assigned first and LecturaCorrecta is checked afterwards. The dropdowns
        ' are rebuilt, and the path kept for the project, only when it reports success, and a
        ' cancelled dialog changes nothing.
        If Not LectorDatos.LecturaCorrecta Then
            MsgBox(My.Resources.ObserIncorr, MsgBoxStyle.Information, My.Resources.Atencion)
        Else
            GrafPrincipal.Arch2 = openFileDialog.FileName
            ' The load reruns on the new data, and the link is then hidden because a file is now
            ' loaded.
            Charter_Observados_Load()
            LL_Observados.Visible = False
            BT_Add.Visible = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Despite the name, returns colors in a fixed rotation of ten. The counter is advanced before
    ''' indexing, so index 0 is never used: the first call gives BlueViolet, and the eleventh, after
    ''' the reset at 10, gives BlueViolet again.
    ''' </summary>
    Public Function RandomColor()
        Dim colors(10) As Color
        If colornumber = 10 Then colornumber = 0
        colors(1) = Color.BlueViolet
        colors(2) = Color.HotPink
        colors(3) = Color.Magenta
        colors(4) = Color.Orange
        colors(5) = Color.Purple
        colors(6) = Color.RoyalBlue
        colors(7) = Color.SeaGreen
        colors(8) = Color.Turquoise
        colors(9) = Color.Violet
        colors(10) = Color.Yellow

        colornumber = colornumber + 1
        Return colors(colornumber)
    End Function

End Class
