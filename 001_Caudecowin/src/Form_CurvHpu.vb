Imports System.Windows.Forms.DataVisualization.Charting
Public Class Form_CurvHpu
    ''' <summary>
    ''' Result of the last check made by GuardarDatosHpuTemp, read by FormClosing and the link
    ''' handler right after they call it. CompruebaTabla declares its own local of the same name, so
    ''' this field changes only through the assignment in GuardarDatosHpuTemp.
    ''' </summary>
    Dim verifica As Boolean
    ' The combo index of the curve in the grid, which GuardarDatosHpuTemp saves.
    Dim IndMostrado As Integer = -1
#Region "Constructores"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        Try
            InitializeComponent()
        Catch ex As Exception
            ' The half-built form is closed and the exception is passed on to whoever called New.
            Me.Close()
            Throw
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' With nothing selected there is no curve to save. Otherwise closing is cancelled when the
    ''' grid fails the check, so the form stays open until its points pass.
    ''' </summary>
    Private Sub Form_CurvHpu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.ComboBox1.SelectedIndex = -1 Then Exit Sub
        Call GuardarDatosHpuTemp()
        If verifica = False Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each row of Dt_CurvaHPU gives one combo item, in row order, so a combo index is also a row
    ''' index into Dt_CurvaHPU. SelectedIndexChanged, GuardarDatosHpuTemp and CreaGrafico all rely
    ''' on that.
    ''' </summary>
    Private Sub Form_CurvHpu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer = 0
        Me.Chart1.Series.Clear()
        Form1.Dt_CurvaHPU.AcceptChanges()
        Me.DataGridView_CurvasTemp.DataSource = Nothing
        Me.ComboBox1.Items.Clear()
        For Each fila As DataRow In Form1.Dt_CurvaHPU.Rows
            Me.ComboBox1.Items.Insert(i, fila.Item("Nom_Hpu"))
            i = i + 1
        Next

    End Sub

#Region "Funciones del formulario"
    ''' <summary>
    ''' Click comes before the new item is picked, so the points of the curve being left are saved
    ''' before the next curve loads.
    ''' </summary>
    Private Sub ComboBox1_Click(sender As Object, e As EventArgs) Handles ComboBox1.Click
        Call GuardarDatosHpuTemp()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim k, Ind As Integer
        ' A key or the wheel picks another curve with no Click, so the curve shown until now is
        ' saved here too.
        Call GuardarDatosHpuTemp()
        Ind = Me.ComboBox1.SelectedIndex
        ' The save above still used the old IndMostrado, so the grid's points went to the curve
        ' that was shown. Moving the index only after that keeps the old grid from being written
        ' under the new curve's code.
        IndMostrado = Ind
        k = Form1.Dt_CurvaHPU.Rows(Ind)("Cod_Hpu")
        Form1.mcBDA.AbrirBDA()
        ' The shared Dt_CurvaHPUTemp is replaced by a fresh table for this curve and scenario,
        ' ordered by Caudal, and the grid binds to it.
        Form1.Dt_CurvaHPUTemp = Form1.mcBDA.dtConsultaBD("SELECT ECO_Hpu_Temp.Cod_Hpu, ECO_Hpu_Temp.Caudal, ECO_Hpu_Temp.Valor_Hpu " & _
                                                          "FROM(ECO_Hpu_Temp) " & _
                                                          "WHERE (((ECO_Hpu_Temp.Cod_Hpu)=" & k & ") AND (ECO_Hpu_Temp.CodEscenario)=" & Form1.miEscenario & ") " & _
                                                          "ORDER BY ECO_Hpu_Temp.Caudal;", False)
        Me.DataGridView_CurvasTemp.DataSource = Form1.Dt_CurvaHPUTemp
        ' Sorting is switched off so the grid always shows the table's own row order.
        For i As Integer = 0 To Me.DataGridView_CurvasTemp.Columns.Count - 1
            Me.DataGridView_CurvasTemp.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Form1.mcBDA.CerrarBDA()
        ' Every row holds the same Cod_Hpu, so the column is hidden.
        Me.DataGridView_CurvasTemp.Columns("Cod_Hpu").Visible = False
        Me.DataGridView_CurvasTemp.Columns("Valor_Hpu").HeaderText = "HPU"
        Call CreaGrafico()
    End Sub

    Private Sub BT_PortPapeles_Click(sender As Object, e As EventArgs) Handles BT_PortPapeles.Click
        ' Pending edits are committed before the clipboard rows are pasted into both the grid and
        ' the table.
        Form1.Dt_CurvaHPUTemp.AcceptChanges()
        Dim FunEspe As New FuncionesEspeciales
        FunEspe.PegarTablaDePortapapeles(Me.DataGridView_CurvasTemp, Form1.Dt_CurvaHPUTemp)
    End Sub

    ''' <summary>
    ''' Replaces the stored points of the curve at IndMostrado in the current scenario. It deletes
    ''' all of them, then inserts one row per table row. If the check fails it returns before
    ''' touching the database.
    ''' </summary>
    Private Sub GuardarDatosHpuTemp()
        Dim SQL_cmd As String = ""
        If IndMostrado = -1 Then Exit Sub

        Dim Id_Hpu As Integer
        Id_Hpu = Form1.Dt_CurvaHPU.Rows(IndMostrado)("Cod_Hpu")

        ' AcceptChanges removes rows marked deleted, so the insert loop never reads the fields of
        ' a deleted row.
        Form1.Dt_CurvaHPUTemp.AcceptChanges()
        Dim S_Campos(1) As String
        S_Campos(0) = "Caudal"
        S_Campos(1) = "Valor_Hpu"
        verifica = CompruebaTabla(Form1.Dt_CurvaHPUTemp, S_Campos)
        If verifica = False Then Exit Sub 'comprueba los datos de la tabla

        Form1.mcBDA.AbrirBDA()
        SQL_cmd = "DELETE ECO_Hpu_Temp.* " & _
                  "FROM (ECO_Hpu_Temp) " & _
                  "WHERE (((ECO_Hpu_Temp.Cod_Hpu) = " & Id_Hpu & ") AND (ECO_Hpu_Temp.CodEscenario)=" & Form1.miEscenario & ");"
        Form1.mcBDA.InserSQL2(SQL_cmd)
        Form1.mcBDA.CerrarBDA()
        Form1.mcBDA.AbrirBDA()
        For Each row As DataRow In Form1.Dt_CurvaHPUTemp.Rows
            SQL_cmd = "INSERT INTO ECO_Hpu_Temp(CodEscenario, Cod_Hpu, Caudal, Valor_Hpu) VALUES ("
            ' Str always writes a period as decimal mark and a leading space for non-negative
            ' values. For example, 2.5 becomes " 2.5", so the SQL does not depend on the culture's
            ' separator.
            SQL_cmd = SQL_cmd & Form1.miEscenario & ", " & Id_Hpu & ", " & Str(row("Caudal")) & " ," & Str(row("Valor_Hpu")) & ")"
            Form1.mcBDA.InserSQL2(SQL_cmd)
        Next
        Me.DataGridView_CurvasTemp.Refresh()
        Form1.mcBDA.CerrarBDA()
    End Sub

    ''' <summary>
    ''' Shown whenever the grid rejects a cell value. The handler takes plain EventArgs, so it does
    ''' not inspect the exception.
    ''' </summary>
    Private Sub DataGridView_CurvasTemp_DataError(sender As Object, e As EventArgs) Handles DataGridView_CurvasTemp.DataError
        MsgBox(My.Resources.ContenidoNumero, MsgBoxStyle.OkOnly, My.Resources.Atencion)
    End Sub

    ''' <summary>
    ''' Makes two passes. In the first, each listed field of each row is checked: string columns
    ''' must be non-empty, which fails with no message, and other columns must convert to Double.
    ''' The second compares the first field of every pair of rows. For Caudal values 1, 2, 1, the
    ''' pair j=0, j1=2 matches, so it returns False. An empty table passes both passes and returns
    ''' True.
    ''' </summary>
    Public Function CompruebaTabla(ByRef DT_Datos As DataTable, ByVal S_Campos() As String) As Boolean
        Dim i, j, j1 As Integer
        Dim verifica As Boolean = True
        Dim Tipo As Type
        Dim valor As Double
        Dim fila As DataRow

        For Each fila In DT_Datos.Rows
            For i = 0 To S_Campos.Length - 1
                Tipo = DT_Datos.Columns(S_Campos(i)).DataType
                If Tipo.Name = "String" Then
                    If fila(S_Campos(i)).ToString.Length = 0 Then
                        verifica = False
                        GoTo salida
                    End If
                Else
                    Try
                        ' Assigning the Object to a Double converts it at run time. A blank cell
                        ' holds DBNull, which fails to convert and is reported as an empty cell.
                        valor = fila(S_Campos(i))
                    Catch ex As Exception
                        MsgBox(My.Resources.CeldaBlanco, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                        verifica = False
                        GoTo salida
                    End Try
                End If
            Next i
        Next
        ' With zero or one row this loop does not run, so there are no duplicates to find.
        For j = 0 To DT_Datos.Rows.Count - 2
            For j1 = j + 1 To DT_Datos.Rows.Count - 1
                If DT_Datos.Rows(j)(S_Campos(0)) = DT_Datos.Rows(j1)(S_Campos(0)) Then
                    MsgBox(My.Resources.CaudalDupli, MsgBoxStyle.OkOnly, My.Resources.Atencion)
                    verifica = False
                    GoTo salida
                End If
            Next j1
        Next j
salida:
        Return verifica
    End Function

#End Region

#Region "Crear Grafico"
    ''' <summary>
    ''' Points come from the database rather than the grid, so the chart shows what was last saved
    ''' for the selected curve and scenario.
    ''' </summary>
    Private Sub CreaGrafico()
        Dim DT_Temp As DataTable

        Dim Ind As Integer
        Ind = Me.ComboBox1.SelectedIndex
        If Ind = -1 Then Exit Sub
        Me.Chart1.Series.Clear()
        Dim Id_Hpu As Integer
        Id_Hpu = Form1.Dt_CurvaHPU.Rows(Ind)("Cod_Hpu")
        Form1.mcBDA.AbrirBDA()

        With Form1.mcBDA
            DT_Temp = .dtConsultaBD("SELECT ECO_Hpu_Temp.Cod_Hpu, ECO_Hpu_Temp.Caudal, ECO_Hpu_Temp.Valor_Hpu " & _
                                    "FROM(ECO_Hpu_Temp) " & _
                                    "WHERE (((ECO_Hpu_Temp.Cod_Hpu)=" & Id_Hpu & ") AND (ECO_Hpu_Temp.CodEscenario)=" & Form1.miEscenario & ") " & _
                                    "ORDER BY ECO_Hpu_Temp.Caudal;", False)
        End With
        Form1.mcBDA.CerrarBDA()

        ' Series were cleared above, so this one is always index 0, which the following lines
        ' address.
        Me.Chart1.Series.Add("Curva_HPU")
        Me.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line 'Configura el gráfico como de Líneas
        Me.Chart1.Series(0).BorderWidth = 4 'cambia el tamaño de la línea
        Me.Chart1.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        Me.Chart1.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot

        For Each fila As DataRow In DT_Temp.Rows
            Me.Chart1.Series(0).Points.AddXY(fila("Caudal"), fila("Valor_Hpu"))
        Next
        Me.Chart1.ChartAreas("ChartArea1").AxisX.Title = "Caudal"
        Dim myFont = New System.Drawing.Font("Comic Sans MS", 8, FontStyle.Bold)
        Me.Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = myFont

        Me.Chart1.ChartAreas("ChartArea1").AxisY.Title = "Valor HPU"
        Me.Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = myFont
        Me.Chart1.ChartAreas("ChartArea1").AxisY.TextOrientation = TextOrientation.Rotated270

    End Sub

    ''' <summary>
    ''' Saves the grid first and redraws only if the check passed. Because CreaGrafico reads the
    ''' database, the redraw then shows exactly the points just written.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Me.DataGridView_CurvasTemp.Refresh()
        Call GuardarDatosHpuTemp()
        If verifica = True Then
            Call CreaGrafico()
        End If

    End Sub
#End Region

End Class
