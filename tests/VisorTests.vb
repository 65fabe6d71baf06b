Imports System.Reflection
Imports Visor_Graficos_DALVOLOR
Imports Visor_Graficos_DALVOLOR.My

' The chart viewer's jobs, run through its main form on the sample files in tests/data.
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class VisorTests
    Private Shared ReadOnly Datos As String = Path.Combine(FlowProgramTests.Raiz(), "tests", "data")
    Private ventana As Form1

    ''' <summary>Starts the viewer as its command line would, with these commands.</summary>
    Private Function Arranca(comandos As String) As Form1
        ventana = MyProject.Forms.Form1
        GetType(Form1).GetField("commands", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(ventana, comandos)
        ventana.Show()
        Return ventana
    End Function

    Private Function Dato(nombre As String) As String
        Return Path.Combine(Datos, nombre)
    End Function

    <TearDown>
    Public Sub Cierra()
        MyProject.Forms.Form1 = Nothing
        ventana = Nothing
    End Sub

    <Test>
    Public Sub StartsWithAResultsAndAnObservedFile()
        Dim f = Arranca("<Visor><ARCHIVO>" & Dato("mensual.info") & "</ARCHIVO><ARCHIVO2>" & Dato("observado.info") & "</ARCHIVO2></Visor>")
        Assert.That(f.Text, [Is].EqualTo("Gráficos AquaToolDMA -- Resultados de ejemplo"))
        Assert.That(f.Charter_Add1.LB_S8.Text, [Is].EqualTo("Tipo de elemento"))
        Assert.That(f.Charter_Add1.CB_S8.Items.Count, [Is].EqualTo(2))
        Assert.That(f.Charter_Observados1.CB_S8.Items.Count, [Is].EqualTo(2))
    End Sub
End Class
