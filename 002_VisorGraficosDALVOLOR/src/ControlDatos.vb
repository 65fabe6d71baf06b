Imports System.Globalization
Imports System.IO

''' <summary>Date codes that the code names (CodFecha).</summary>
Public Enum eVAR_FECHA As Integer
    TIEMPO_CONJUNTO = -11
    SERIES_RESERVAS_MENSUAL = -12
End Enum

''' <summary>The monthly date codes, numbered from -15, whose table runs from October to September.</summary>
Public Enum Periodo As Integer
    Mensual = 0
    Hidro = 4
End Enum

''' <summary>
''' Reads the result files that the viewer charts: a results file (RutaArchivResult(0)) and an
''' observed file (RutaArchivResult(1)) of the same format. The files are text, read with
''' Encoding.Default, one record a line, fields split by ";":
'''   TITULO;window title
'''   EJEX;X axis title
'''   FECHA;date code                          (optional: without it the user chooses one)
'''   ETIQUETAS;label 1;...;label k            (1 to 8 labels, one per dropdown)
'''   LEYENDA;x 1;...;x m
'''   SERIE;name 1;...;name k;code 1;...;code k;[X value;]value 1;...;value m
''' One SERIE line per series, in file order; codes are integers, values numbers with "." as the
''' decimal mark, and the X value is there only under code -12. The date code says how the
''' LEYENDA entries are written: -1 yyyy; -2, -11, -12, -15 MM/yyyy; -3 dd/MM/yyyy;
''' -8 dd/MM/yyyy HH; -14 numbers; 0 any text.
''' </summary>
Public Class ControlDatos

    Private Class Archivo
        Public Titulo As String = ""
        Public EjeX As String = ""
        Public TieneFecha As Boolean
        Public CodFecha As Integer
        Public Etiquetas As String()
        Public Leyenda As String()
        ''' <summary>The LEYENDA entries as the chart takes them, worked out once by DameLeyendaX.</summary>
        Public Entradas As Object()
        Public ReadOnly Nombres As New List(Of String())
        Public ReadOnly Codigos As New List(Of Integer())
        Public ReadOnly ValoresX As New List(Of Double)
        Public ReadOnly Valores As New List(Of String())
    End Class

    Private ReadOnly msRutas(1) As String
    Private ReadOnly mbNueva(1) As Boolean
    Private mResultados As Archivo
    Private mObservados As Archivo
    Private mbCorrecta As Boolean
    Private mdValores(,) As Double

    ''' <summary>True only during the chart's refresh, when the date code chosen before is kept.</summary>
    Public refrescar As Boolean = False
    Public CodFecha As Integer
    Public TipoSerie As Integer

    ''' <summary>0 the results file, 1 the observed file. Setting 0 forgets the observed file.</summary>
    Public WriteOnly Property RutaArchivResult(ByVal indice As Integer) As String
        Set(ByVal value As String)
            msRutas(indice) = value
            mbNueva(indice) = True
            If indice = 0 Then
                msRutas(1) = Nothing
                mbNueva(1) = False
                mObservados = Nothing
            End If
        End Set
    End Property

    ''' <summary>Reads each file set since the last read; whether the results file reads. An observed
    ''' file that fails gives False for that read only.</summary>
    Public ReadOnly Property LecturaCorrecta() As Boolean
        Get
            If mbNueva(0) Then
                mbNueva(0) = False
                Dim leido = Leer(msRutas(0))
                If leido Is Nothing Then
                    MsgBox(My.Resources.FormatoArchoIncorr, MsgBoxStyle.Critical, My.Resources.Atencion)
                    mbCorrecta = False
                    Return False
                End If
                If Not leido.TieneFecha Then
                    If Not refrescar AndAlso Not PideFormato(leido) Then
                        mbCorrecta = False
                        Return False
                    End If
                    leido.CodFecha = CodFecha
                End If
                mResultados = leido
                CodFecha = leido.CodFecha
                TipoSerie = TipoDeSerie(CodFecha)
                ReDim mdValores(leido.Valores.Count - 1, leido.Leyenda.Length - 1)
                For i = 0 To leido.Valores.Count - 1
                    For j = 0 To leido.Leyenda.Length - 1
                        mdValores(i, j) = Double.Parse(leido.Valores(i)(j), CultureInfo.InvariantCulture)
                    Next
                Next
                mbCorrecta = True
            End If
            If mbNueva(1) Then
                mbNueva(1) = False
                Dim leido = Leer(msRutas(1))
                If leido IsNot Nothing AndAlso Not leido.TieneFecha Then leido.CodFecha = CodFecha
                If leido Is Nothing OrElse Not EntradasValidas(leido.Leyenda, leido.CodFecha) Then Return False
                mObservados = leido
            End If
            Return mbCorrecta
        End Get
    End Property

    ''' <summary>Asks the user with FormatoFecha until the code chosen fits the file's entries.</summary>
    Private Function PideFormato(ByVal leido As Archivo) As Boolean
        Do
            If FormatoFecha.ShowDialog() <> DialogResult.OK Then Return False
            If EntradasValidas(leido.Leyenda, CodFecha) Then Return True
            MsgBox(My.Resources.FormatoFechaInc, MsgBoxStyle.Exclamation, My.Resources.Atencion)
        Loop
    End Function

    ''' <summary>The file's records, or Nothing when it can't be read or is not in the format.</summary>
    Private Function Leer(ByVal ruta As String) As Archivo
        Try
            Dim a As New Archivo
            Dim series As New List(Of String())
            For Each linea In File.ReadAllLines(ruta, System.Text.Encoding.Default)
                If linea.Trim() = "" Then Continue For
                Dim campos = linea.Split(";"c)
                Select Case campos(0).Trim().ToUpperInvariant()
                    Case "TITULO" : a.Titulo = campos(1)
                    Case "EJEX" : a.EjeX = campos(1)
                    Case "FECHA"
                        a.CodFecha = Integer.Parse(campos(1), CultureInfo.InvariantCulture)
                        a.TieneFecha = True
                    Case "ETIQUETAS" : a.Etiquetas = campos.Skip(1).ToArray()
                    Case "LEYENDA" : a.Leyenda = campos.Skip(1).ToArray()
                    Case "SERIE" : series.Add(campos.Skip(1).ToArray())
                    Case Else : Return Nothing
                End Select
            Next
            Dim k = a.Etiquetas.Length, m = a.Leyenda.Length
            If k < 1 OrElse k > 8 OrElse m < 1 OrElse series.Count = 0 Then Return Nothing
            If a.TieneFecha AndAlso Not EntradasValidas(a.Leyenda, a.CodFecha) Then Return Nothing
            Dim conX = If(a.TieneFecha AndAlso a.CodFecha = eVAR_FECHA.SERIES_RESERVAS_MENSUAL, 1, 0)
            For Each s In series
                If s.Length <> 2 * k + conX + m Then Return Nothing
                a.Nombres.Add(s.Take(k).ToArray())
                a.Codigos.Add(s.Skip(k).Take(k).Select(Function(c) Integer.Parse(c, CultureInfo.InvariantCulture)).ToArray())
                a.ValoresX.Add(If(conX = 1, Double.Parse(s(2 * k), CultureInfo.InvariantCulture), 0))
                Dim valores = s.Skip(2 * k + conX).Select(Function(v) v.Trim()).ToArray()
                For Each v In valores
                    Double.Parse(v, CultureInfo.InvariantCulture)
                Next
                a.Valores.Add(valores)
            Next
            Return a
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function Formatos(ByVal cod As Integer) As String()
        Select Case cod
            Case -1 : Return {"yyyy"}
            Case -2, -11, -12, -15 : Return {"MM/yyyy", "M/yyyy"}
            Case -3 : Return {"dd/MM/yyyy", "d/M/yyyy"}
            Case -8 : Return {"dd/MM/yyyy HH", "d/M/yyyy H"}
            Case Else : Return Nothing
        End Select
    End Function

    ''' <summary>Whether every entry is written as the date code says.</summary>
    Private Shared Function EntradasValidas(ByVal leyenda As String(), ByVal cod As Integer) As Boolean
        Try
            For Each x In leyenda
                Entrada(x, cod)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>An entry as the chart takes it: a Date, a Double (-14) or the text (0).</summary>
    Private Shared Function Entrada(ByVal x As String, ByVal cod As Integer) As Object
        Select Case cod
            Case 0 : Return x
            Case -14 : Return Double.Parse(x, CultureInfo.InvariantCulture)
            Case Else : Return Date.ParseExact(x.Trim(), Formatos(cod), CultureInfo.InvariantCulture, DateTimeStyles.None)
        End Select
    End Function

    Private Shared Function TipoDeSerie(ByVal cod As Integer) As Integer
        Select Case cod
            Case -1 : Return Charter_Grafico.TipoSeries.SerieAnual
            Case -2, -11, -12, -15 : Return Charter_Grafico.TipoSeries.SerieMensual
            Case -3 : Return Charter_Grafico.TipoSeries.SerieDiaria
            Case -8 : Return Charter_Grafico.TipoSeries.SerieHoraria
            Case Else : Return Charter_Grafico.TipoSeries.SerieString
        End Select
    End Function

    ''' <summary>The file that holds a row: results first, then the observed file's rows.</summary>
    Private Function ArchivoDeFila(ByRef fila As Integer) As Archivo
        If fila >= mResultados.Valores.Count Then
            fila -= mResultados.Valores.Count
            Return mObservados
        End If
        Return mResultados
    End Function

    Public Function DameTituloVentana() As String
        Return mResultados.Titulo
    End Function

    Public Function DameTituloEjeX() As String
        Return mResultados.EjeX
    End Function

    Public Function DameEtiquetasDespleg() As String()
        Return mResultados.Etiquetas
    End Function

    Public Function DameEtiquetasDespleg_Obs() As String()
        If mObservados Is Nothing Then Return Nothing
        Return mObservados.Etiquetas
    End Function

    Public Function DameContenidoDespleg() As DataTable
        Return Contenido(mResultados)
    End Function

    Public Function DameContenidoDespleg_obs() As DataTable
        If mObservados Is Nothing Then Return Nothing
        Return Contenido(mObservados)
    End Function

    ''' <summary>One String column per label and one row per series, with the series' names.</summary>
    Private Shared Function Contenido(ByVal a As Archivo) As DataTable
        Dim dt As New DataTable
        For i = 0 To a.Etiquetas.Length - 1
            dt.Columns.Add("Nombre" & i, GetType(String)).Caption = a.Etiquetas(i)
        Next
        For Each nombres In a.Nombres
            dt.Rows.Add(nombres)
        Next
        Return dt
    End Function

    ''' <summary>One Integer column per label and one row per series, with the series' codes.</summary>
    Public Function DameContenidoCodigos() As DataTable
        Dim dt As New DataTable
        For i = 0 To mResultados.Etiquetas.Length - 1
            dt.Columns.Add("Codigo" & i, GetType(Integer))
        Next
        For Each codigos In mResultados.Codigos
            dt.Rows.Add(codigos.Cast(Of Object).ToArray())
        Next
        Return dt
    End Function

    ''' <summary>The results file's values, a row per series.</summary>
    Public ReadOnly Property MatrixValores() As Double(,)
        Get
            Return mdValores
        End Get
    End Property

    Public Function DameDatosSerie(ByVal fila As Integer) As String()
        Return ArchivoDeFila(fila).Valores(fila)
    End Function

    Default Public ReadOnly Property Item(ByVal fila As Integer) As String()
        Get
            Return DameDatosSerie(fila)
        End Get
    End Property

    ''' <summary>The row's LEYENDA entries as the chart takes them, by the file's date code.</summary>
    Public Function DameLeyendaX(ByVal fila As Integer) As Object()
        Dim a = ArchivoDeFila(fila)
        If a.Entradas Is Nothing Then a.Entradas = a.Leyenda.Select(Function(x) Entrada(x, a.CodFecha)).ToArray()
        Return a.Entradas
    End Function

    ''' <summary>For each grouping of DameTitulosAcumula, the key of each point as a plain number.</summary>
    Public Function DameLeySeparX(ByVal fila As Integer) As String(,)
        Dim x = DameLeyendaX(fila)
        Dim a = ArchivoDeFila(fila)
        Dim n = Agrupaciones(CodFecha).Length
        Dim claves(n - 1, x.Length - 1) As String
        For i = 0 To x.Length - 1
            If TypeOf x(i) Is Date Then
                Dim d = CDate(x(i))
                Dim partes = {d.Hour, d.Day, d.Month, d.Year}
                For g = 0 To n - 1
                    claves(g, i) = partes(partes.Length - n + g).ToString(CultureInfo.InvariantCulture)
                Next
            Else
                claves(0, i) = a.Leyenda(i)
            End If
        Next
        Return claves
    End Function

    Private Shared Function Agrupaciones(ByVal cod As Integer) As String()
        Select Case cod
            Case -1 : Return {"Años"}
            Case -2, -11, -12, -15 : Return {"Meses", "Años"}
            Case -3 : Return {"Días", "Meses", "Años"}
            Case -8 : Return {"Horas", "Días", "Meses", "Años"}
            Case Else : Return {"Valores"}
        End Select
    End Function

    ''' <summary>The groupings of the current date code.</summary>
    Public Function DameTitulosAcumula() As String()
        Return Agrupaciones(CodFecha)
    End Function

    ''' <summary>Under code -12: the months as shown to the user, one per value.</summary>
    Public Function DameVectorMeses() As String()
        Return mResultados.Leyenda
    End Function

    ''' <summary>Under code -12: the row's X value, a probability.</summary>
    Public Function DameVectorValoresX(ByVal fila As Integer) As Double
        Return ArchivoDeFila(fila).ValoresX(fila)
    End Function
End Class
