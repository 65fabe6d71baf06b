' The commands each program starts with, read by its LectorComandos.
<TestFixture>
Public Class LectorComandosTests

    <Test>
    Public Sub FlowProgramReadsATagAndGivesNothingForAMissingOne()
        Dim lector As New Caudecowin.LectorComandos()
        ' Lee takes the XML text itself and returns True when it parses.
        Assert.That(lector.Lee("<Proyecto><BaseDatos>datos\eco.mdb</BaseDatos></Proyecto>"), [Is].True)
        Assert.That(lector.DameValor("BaseDatos"), [Is].EqualTo("datos\eco.mdb"))
        Assert.That(lector.DameValor("Escenario"), [Is].Null)
        ' Unclosed XML makes Lee return False instead of throwing.
        Assert.That(lector.Lee("<sin cerrar>"), [Is].False)
    End Sub

    <Test>
    Public Sub ViewerReadsRepeatedTagsByIndexAndCommandFiles()
        ' This reader's Lee accepts either the path of a command file or the XML text itself.
        Dim lector As New Visor_Graficos_DALVOLOR.LectorComandos()
        Dim archivo = Path.GetTempFileName()
        File.WriteAllText(archivo, "<EGRAF><NOMBRE>a</NOMBRE><NOMBRE>b</NOMBRE></EGRAF>")
        Try
            Assert.That(lector.Lee(archivo), [Is].True)
            ' The index counts repeated tags from zero: 1 is the second NOMBRE, and 2, past the
            ' last one, gives an empty string.
            Assert.That(lector.DameValor("NOMBRE", 1), [Is].EqualTo("b"))
            Assert.That(lector.DameValor("NOMBRE", 2), [Is].EqualTo(""))
            ' A missing tag gives the text "False" here, where the flow program's reader gives
            ' Nothing.
            Assert.That(lector.DameValor("TITULO"), [Is].EqualTo("False"))
        Finally
            File.Delete(archivo)
        End Try
        Assert.That(lector.Lee("<ARCHIVO>r.info</ARCHIVO>"), [Is].True)
        Assert.That(lector.DameValor("ARCHIVO"), [Is].EqualTo("r.info"))
    End Sub
End Class
