Friend Class LectorComandos
    Private mXMLDoc As System.Xml.XmlDocument

    Public Sub New()
        ' Crear un DOM
        mXMLDoc = New System.Xml.XmlDocument
        ' External DTDs and entities are not fetched.
        mXMLDoc.XmlResolver = Nothing
    End Sub

    Public Function Lee(ByVal lsComando As String) As Boolean
        Lee = False
        Try
            'Load the XML into the DOM
            mXMLDoc.LoadXml(lsComando)
            Lee = True
        Catch LErr As Exception

        End Try

    End Function

    Public Function DameValor(ByRef lsNode As String) As String
        Dim miXmlNodeList As System.Xml.XmlNodeList

        Try
            'DOM arrays are zero based(first node in document is 0 and so on)
            miXmlNodeList = mXMLDoc.GetElementsByTagName(lsNode)

            ' Only the first matching tag counts, and InnerXml keeps child markup. With no match
            ' this throws, so vbNullString is returned.
            DameValor = miXmlNodeList(0).InnerXml
        Catch LErr As Exception
            DameValor = vbNullString
        End Try
    End Function
End Class
