Public Class Form_Curv_Biop
    Dim verifica As Boolean
    ' The combo index of the bioperiod in the grid, which GuardarDatosTemp saves.
    Dim IndMostrado As Integer = -1

    Public Sub New()
        Try
            InitializeComponent() 'llama el diseño del formulário
        Catch ex As Exception
            Me.Close()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Closing without a selected bioperiod skips saving. Otherwise the close is cancelled while
    ''' any Valor_Biop cell is blank or not numeric, so the user has to correct it first.
    ''' </summary>
    Private Sub Form_Curv_Biop_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ComboBox_Biop.SelectedIndex = -1 Then Exit Sub
        'Se llama a la funcion para guardar los datos del datagrid en la tabla temporal
        Call GuardarDatosTemp()
        If verifica = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub
    Private Sub Form_Curv_Biop_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim J As Integer
        J = 0
        'Se borran las series del grafico
        Chart1.Series.Clear()
        'Se refrescan los datos en la tabla local
        Form1.Dt_Bioperiodo.AcceptChanges()
        DataGridView_CurvasTemp.DataSource = Nothing 'Se borra la data que hubiera en el grid
        ComboBox_Biop.Items.Clear() 'Se borran los items del comobox
        'Se agregan los bioperiodos al combobox
        For Each row As DataRow In Form1.Dt_Bioperiodo.Rows
            ComboBox_Biop.Items.Insert(J, row.Item("Nom_Biop"))
            J = J + 1
        Next
    End Sub

    ''' <summary>
    ''' Click comes before another bioperiod is picked, so the edits of the one shown in the grid are
    ''' saved before another one is loaded.
    ''' </summary>
    Private Sub ComboBox_Biop_Click(sender As Object, e As EventArgs) Handles ComboBox_Biop.Click
        Call GuardarDatosTemp()
    End Sub

    Private Sub ComboBox_Biop_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox_Biop.SelectedIndexChanged
        'se cambia el indice y se pasan los datos al datagridview
        ' A key or the wheel picks another bioperiod with no Click, so the one shown until now is
        ' saved here too.
        Call GuardarDatosTemp()
        Dim Indice As Integer = ComboBox_Biop.SelectedIndex
        IndMostrado = Indice
        Dim CodBiop As Integer
        ' This works only because the items were inserted in Dt_Bioperiodo row order at load.
        CodBiop = Form1.Dt_Bioperiodo.Rows(Indice)("Cod_Biop")
        Form1.mcBDA.AbrirBDA()
        Form1.Dt_CurvaBiop = Form1.mcBDA.dtConsultaBD("SELECT ECO_Biop_Temp.* FROM(ECO_Biop_Temp) WHERE (((ECO_Biop_Temp.Cod_Biop)=" & CodBiop & ") AND (ECO_Biop_Temp.CodEscenario)=" & Form1.miEscenario & ");", False)

        'Agrega columnas que se usaran para mostrar el mes en la grafica
        'y ordenarlos correctamente
        Form1.Dt_CurvaBiop.Columns.Add("MesHidrol")
        Form1.Dt_CurvaBiop.Columns.Add("NomMes")
        Dim Valor As Object
        For Each row As DataRow In Form1.Dt_CurvaBiop.Rows
            Valor = row("Mes")
            ' A Mes outside 1 to 12 leaves MesHidrol and NomMes empty.
            If Valor = 1 Then
                row("MesHidrol") = "104"
                row("NomMes") = My.Resources.Mes1
            ElseIf Valor = 2 Then
                row("MesHidrol") = "105"
                row("NomMes") = My.Resources.Mes2
            ElseIf Valor = 3 Then
                row("MesHidrol") = "106"
                row("NomMes") = My.Resources.Mes3
            ElseIf Valor = 4 Then
                row("MesHidrol") = "107"
                row("NomMes") = My.Resources.Mes4
            ElseIf Valor = 5 Then
                row("MesHidrol") = "108"
                row("NomMes") = My.Resources.Mes5
            ElseIf Valor = 6 Then
                row("MesHidrol") = "109"
                row("NomMes") = My.Resources.Mes6
            ElseIf Valor = 7 Then
                row("MesHidrol") = "110"
                row("NomMes") = My.Resources.Mes7
            ElseIf Valor = 8 Then
                row("MesHidrol") = "111"
                row("NomMes") = My.Resources.Mes8
            ElseIf Valor = 9 Then
                row("MesHidrol") = "112"
                row("NomMes") = My.Resources.Mes9
            ElseIf Valor = 10 Then
                row("MesHidrol") = "101"
                row("NomMes") = My.Resources.Mes10
            ElseIf Valor = 11 Then
                row("MesHidrol") = "102"
                row("NomMes") = My.Resources.Mes11
            ElseIf Valor = 12 Then
                row("MesHidrol") = "103"
                row("NomMes") = My.Resources.Mes12
            End If
        Next

        'Se pasan los datos al datagridview
        With Me.DataGridView_CurvasTemp
            .DataSource = Form1.Dt_CurvaBiop
            'se ocultan los campos CodEscenario, Cod_Biop,Mes, D_Mes,MesHidrol que no deben de verse
            .Columns("CodEscenario").Visible = False
            .Columns("Cod_Biop").Visible = False
            .Columns("Mes").Visible = False
            .Columns("NomMes").ReadOnly = True
            .Columns("MesHidrol").Visible = False
            ' The grid sorts by MesHidrol so it lists October first.
            .Sort(DataGridView_CurvasTemp.Columns("MesHidrol"), System.ComponentModel.ListSortDirection.Ascending)
            'se pone el nombre de los campos
            .Columns("NomMes").DisplayIndex = 0
            .Columns("NomMes").HeaderText = "Mes"
            .Columns("Valor_Biop").DisplayIndex = 1
            .Columns("Valor_Biop").HeaderText = "Bioperiodo"
            ' New grid rows would have no Mes or Cod_Biop to insert.
            .AllowUserToAddRows = False
        End With


        ' CreaGrafico opens and closes its own connection.
        Form1.mcBDA.CerrarBDA()
        Call CreaGrafico()

    End Sub
    '
    Private Sub GuardarDatosTemp()
        Dim CodBiop As Integer
        Dim Sql As String = ""
        Dim DatoDG As Double
        Dim index As Integer
        Dim Row As DataRow
        'Se ve de que bioperiodo se trata 
        Form1.Dt_Bioperiodo.AcceptChanges()
        index = IndMostrado
        If index = -1 Then Exit Sub
        CodBiop = Form1.Dt_Bioperiodo.Rows(index)("Cod_Biop")
        'Se verifica que no haya ningun campo en blanco en las celdas del datagrid
        Dim celda(0) As String
        celda(0) = "Valor_Biop"
        ' This check runs before the DELETE, so a blank cell never erases the stored rows. The
        ' form field is set here and read by FormClosing.
        verifica = CompruebaTabla(Form1.Dt_CurvaBiop, celda)
        If verifica = False Then
            Exit Sub
        End If
        Form1.mcBDA.AbrirBDA()
        'Se eliminan todos los datos de la tabla
        Sql = "DELETE ECO_Biop_Temp.* FROM (ECO_Biop_Temp) WHERE (((ECO_Biop_Temp.Cod_Biop) = " & CodBiop & ") AND (ECO_Biop_Temp.CodEscenario)=" & Form1.miEscenario & ");"

        Form1.mcBDA.InserSQL2(Sql)
        'Validar que los datos sean 0 o 1
        For Each Row In Form1.Dt_CurvaBiop.Rows  'Se recorren todas las filas
            'Se verifica que la celda marcada tenga el valor de 0 o 1
            Try
                DatoDG = Row("Valor_Biop")
            Catch ex As Exception
                ' A value that can't be read as a number is stored as 1.
                Row("Valor_Biop") = 1
                DatoDG = 1
            End Try
            ' Any value other than 0 or 1 is forced to 1, so only 0 or 1 reaches the table.
            If DatoDG <> 0 And DatoDG <> 1 Then
                Row("Valor_Biop") = 1
            End If
        Next

        'Se insertan los nuevos datos
        For Each Rowi As DataRow In Form1.Dt_CurvaBiop.Rows  'Se recorren todas las filas
            Sql = "INSERT INTO ECO_Biop_Temp(CodEscenario, Cod_Biop, Mes, Valor_Biop) VALUES ("
            Sql = Sql & Form1.miEscenario & ", "
            Sql = Sql & Rowi("Cod_Biop") & ", "
            Sql = Sql & Rowi("Mes") & " ,"
            Sql = Sql & Rowi("Valor_Biop") & ")"
            Form1.mcBDA.InserSQL2(Sql)
        Next
        Form1.mcBDA.CerrarBDA()

    End Sub

    ''' <summary>
    ''' This handler is raised when typed text can't be converted to the column type.
    ''' </summary>
    Private Sub DataGridView_CurvasTemp_DataError(sender As Object, e As EventArgs) Handles DataGridView_CurvasTemp.DataError
        MsgBox(My.Resources.ContenidoNumero, MsgBoxStyle.OkOnly, My.Resources.Atencion)
    End Sub

    ''' <summary>
    ''' Returns False at the first bad cell. For String columns an empty value or DBNull fails
    ''' without a message. For other types the cell must convert to Double. A table with no rows
    ''' returns True.
    ''' </summary>
    Function CompruebaTabla(ByRef DT_Datos As DataTable, ByVal S_Campos() As String) As Boolean
        Dim ii As Integer = 0
        Dim verifica As Boolean = True
        Dim Tipo As Type
        Dim Dato As Double
        For Each row As DataRow In DT_Datos.Rows  'Se recorren todas las filas
            'Se verifica que la celda marcada verifica el tipo que debe de tener
            For ii = 0 To S_Campos.Length - 1  'Se recorren los campos marcados
                Tipo = DT_Datos.Columns(S_Campos(ii)).DataType
                Select Case Tipo.Name
                    Case "String"
                        If row.Item(S_Campos(ii)).ToString.Length = 0 Then
                            verifica = False
                            Return verifica
                        End If
                    Case Else
                        Try   'se verifica que la celda contiene un numero
                            Dato = row.Item(S_Campos(ii))
                        Catch ex As Exception  'No contiene valor numerico
                            MsgBox(My.Resources.CeldaBlanco, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                            verifica = False
                            Return verifica
                        End Try
                End Select
            Next
        Next
        Return verifica
    End Function

    ''' <summary>
    ''' The chart reads saved table rows, not the grid, so it shows only data written by
    ''' GuardarDatosTemp.
    ''' </summary>
    Private Sub CreaGrafico()
        'Esta funcion dibuja de nuevo el grafico llamando a Dt_CurvaBiop para
        ' que se refresque con los nuevos datos

        Dim Ind As Integer
        ' Months use indices 1 to 12; slot 0 stays unused.
        Dim mes(12) As String
        Dim Indice As Integer = ComboBox_Biop.SelectedIndex
        If Indice = -1 Then Exit Sub
        Ind = Form1.Dt_Bioperiodo.Rows(Indice)("Cod_Biop")
        Form1.mcBDA.AbrirBDA()

        Dim TDataTable As DataTable
        ' Needs at least 12 rows, ordered by Mes 1 to 12. Rows(9) to Rows(11) are Oct to Dec, and
        ' column index 3 is taken as the value.
        TDataTable = Form1.mcBDA.dtConsultaBD("SELECT ECO_Biop_Temp.* FROM ECO_Biop_Temp WHERE (((ECO_Biop_Temp.Cod_Biop)=" & Ind & ") AND (ECO_Biop_Temp.CodEscenario)=" & Form1.miEscenario & ") ORDER BY ECO_Biop_Temp.Mes;", False)
        Form1.mcBDA.CerrarBDA()

        'Se dibuja el grafico, se ponen los titulos y ejes'
        Chart1.Series.Clear()

        mes(10) = "Oct"
        mes(11) = "Nov"
        mes(12) = "Dic"
        mes(1) = "Ene"
        mes(2) = "Feb"
        mes(3) = "Mar"
        mes(4) = "Abr"
        mes(5) = "May"
        mes(6) = "Jun"
        mes(7) = "Jul"
        mes(8) = "Ago"
        mes(9) = "Sep"


        Chart1.Series.Add("Curva_HPU")
        Chart1.Series.Item(0).ChartType = DataVisualization.Charting.SeriesChartType.Column

        Chart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.NotSet
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.NotSet

        ' Values are 0 or 1, so the Y axis ends at 1.
        Chart1.ChartAreas(0).AxisY.Maximum = 1
        Chart1.ChartAreas(0).AxisX.Interval = 1
        'Se pasan los valores de la tabla a la grafica
        Chart1.Series.Item(0).Points.AddXY(mes(10), TDataTable.Rows(9)(3))
        Chart1.Series.Item(0).Points.AddXY(mes(11), TDataTable.Rows(10)(3))
        Chart1.Series.Item(0).Points.AddXY(mes(12), TDataTable.Rows(11)(3))
        For ii = 1 To 9
            Chart1.Series.Item(0).Points.AddXY(mes(ii), TDataTable.Rows(ii - 1)(3))
        Next
        Chart1.ChartAreas("ChartArea1").AxisX.Title = "Mes"
        Dim Letra As New Font("Comic Sans MS", 8, FontStyle.Bold)

        Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = Letra

        Chart1.ChartAreas("ChartArea1").AxisY.Title = "Valor Bioperiodo"
        Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = Letra
        Chart1.ChartAreas("ChartArea1").AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        DataGridView_CurvasTemp.Refresh()
        ' Saves first so the chart, which reads the table, shows the current edits.
        GuardarDatosTemp()
        CreaGrafico()
    End Sub
End Class
