' Shows one series of a chart as a read-only grid, chosen from a combo box. The chart and date
' code must be assigned through the write-only properties before the form loads, because Load
' fills the combo from the chart's series. The date code picks either a twelve-column yearly
' layout with Total and Promedio rows, or a plain date and value list.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class TablaResumen
    Dim GrafPrincipal As Charter_Grafico
    Private mCodFecha As Integer
    Public WriteOnly Property AsignarGrafico() As Charter_Grafico
        Set(ByVal value As Charter_Grafico)
            Me.GrafPrincipal = value
        End Set
    End Property
    Public WriteOnly Property CodigoFecha() As Integer
        Set(ByVal value As Integer)
            mCodFecha = value
        End Set
    End Property

    ''' <summary>
    ''' Needs at least one series, because setting SelectedIndex to 0 raises SelectedIndexChanged,
    ''' which builds the first table.
    ''' </summary>
    Private Sub TablaResumen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CB_Series.Items.Clear()
        For i As Integer = 0 To GrafPrincipal.Chart1.Series.Count - 1
            CB_Series.Items.Add(GrafPrincipal.Chart1.Series(i).Name)
        Next
        CB_Series.SelectedIndex = 0
        DG_Tabla.RowHeadersWidth = 15
    End Sub

    Private Sub CB_Series_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Series.SelectedIndexChanged
        Dim TablaGrf As New DataTable
        DG_Tabla.AutoSizeColumnsMode =
            DataGridViewAutoSizeColumnsMode.None
        ' The stored code is matched against Periodo after adding 15.
        Select Case mCodFecha + 15
            Case Periodo.Mensual, Periodo.Hidro
                TablaGrf.Columns.Add("Año", Type.GetType("System.String"))
                TablaGrf.Columns.Add("Oct", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Nov", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Dic", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Ene", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Feb", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Mar", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Abr", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("May", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Jun", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Jul", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Agos", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Sept", Type.GetType("System.Double"))
                TablaGrf.Columns.Add("Total", Type.GetType("System.Double"))

                DG_Tabla.AutoSizeColumnsMode =
            DataGridViewAutoSizeColumnsMode.Fill

                ' Points are placed twelve per row in series order, and the first point always
                ' lands in the Oct column, because the month of each date is never checked.
                Dim lContMes As Integer = 0
                Dim lSumaValores As Double = 0.0
                Dim valores(11) As Double
                Dim Serie As Series = GrafPrincipal.Chart1.Series(CB_Series.SelectedIndex)
                For j As Integer = 0 To Serie.Points.Count - 1
                    If lContMes = 0 Then
                        TablaGrf.Rows.Add()
                        lSumaValores = 0.0
                    End If

                    ' This is rewritten for each point of the row, so a row whose last point falls
                    ' in year Y is labeled Y - 1.
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(0) =
                         Year(Date.FromOADate(Serie.Points(j).XValue)) - 1

                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(lContMes + 1) =
                        Math.Round(Serie.Points(j).YValues(0), 2)
                    ' The row sum adds the rounded cells, while valores keeps unrounded sums per
                    ' month column across all rows for the Total row.
                    lSumaValores += TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(lContMes + 1)
                    valores(lContMes) += Serie.Points(j).YValues(0)

                    lContMes += 1
                    ' A Total cell is written only for a full row, so a trailing partial year
                    ' keeps empty month cells and no total.
                    If lContMes = 12 Then
                        TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(lContMes + 1) =
                            Math.Round(lSumaValores, 2)
                        lContMes = 0
                    End If
                Next
                ' Total and Promedio are appended only when at least one point produced a row.
                If TablaGrf.Rows.Count > 0 Then
                    TablaGrf.Rows.Add()
                    Dim lTotal As Double = 0.0
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(0) = "Total"
                    For n As Integer = 0 To 11
                        lTotal += valores(n)
                        TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(n + 1) = Math.Round(valores(n), 2)
                    Next
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(13) = Math.Round(lTotal, 2)
                    TablaGrf.Rows.Add()
                    lTotal = 0.0
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(0) = "Promedio"
                    For n As Integer = 0 To 11
                        ' Rows.Count - 2 leaves out the Total and Promedio rows, so each month is
                        ' divided by the number of year rows, partial ones included: three years
                        ' give 5 rows and a divisor of 3.
                        lTotal += valores(n) / (TablaGrf.Rows.Count - 2)
                        TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(n + 1) = Math.Round(valores(n) /
                                                                                     (TablaGrf.Rows.Count - 2), 2)
                    Next
                    ' The Promedio total is the sum of the monthly averages.
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1).Item(13) = Math.Round(lTotal, 2)
                End If
            Case Else
                ' Any other code lists every point as its OA date, converted to a DateTime, with
                ' its first Y value unrounded.
                TablaGrf.Columns.Add("Fecha", Type.GetType("System.DateTime"))
                TablaGrf.Columns.Add("Valores", Type.GetType("System.Double"))
                For i As Integer = 0 To Me.GrafPrincipal.Chart1.Series(CB_Series.SelectedIndex).Points.Count - 1
                    TablaGrf.Rows.Add()
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1)(0) =
                        Date.FromOADate(Me.GrafPrincipal.Chart1.Series(CB_Series.SelectedIndex).Points(i).XValue)
                    TablaGrf.Rows(TablaGrf.Rows.Count - 1)(1) =
                         Me.GrafPrincipal.Chart1.Series(CB_Series.SelectedIndex).Points(i).YValues(0)
                Next
        End Select

        DG_Tabla.DataSource = TablaGrf
        ' With sorting off, Total and Promedio stay at the bottom, and cells cannot be edited.
        For i As Integer = 0 To DG_Tabla.Columns.Count - 1
            DG_Tabla.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            DG_Tabla.Columns(i).ReadOnly = True
        Next
    End Sub
End Class
