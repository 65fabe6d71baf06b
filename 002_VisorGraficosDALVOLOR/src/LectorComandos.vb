' Loads an XML command, from a location or from literal markup, and reads the inner markup of
' named elements from it.
Imports System.Xml

Class LectorComandos

    Private mXMLDoc As New XmlDocument
    Public Sub New()
        mXMLDoc.XmlResolver = Nothing
    End Sub

    ''' <summary>
    ''' Tries the argument as a path or URI first, then parses it as markup text; returns False only
    ''' when both throw.
    ''' </summary>
    Public Function Lee(ByVal lsComando As String) As Boolean
        Lee = False
        Try
            mXMLDoc.Load(lsComando)
            Return (True)
        Catch ex1 As Exception
            Try
                mXMLDoc.LoadXml(lsComando)
                Return (True)
            Catch ex2 As Exception
                Return (False)
            End Try
        End Try
    End Function

    ''' <summary>
    ''' No matching element gives the string "False", while an out-of-range index gives "" instead.
    ''' </summary>
    Public Function DameValor(ByRef lsNode As String, Optional ByVal indice As Integer = 0) As String
        Dim lxNL As XmlNodeList
        Try
            lxNL = mXMLDoc.GetElementsByTagName(lsNode)

            If lxNL.Count = 0 Then Return ("False")

            Return (lxNL.Item(indice).InnerXml)
        Catch ex As Exception
            Return ("")
        End Try
    End Function

End Class
