Imports System.Xml
Imports System.Xml.Xsl

Namespace XML

    ''' <summary>Runs an XSL transform, read from a file or given as a document, over XML text.</summary>
    Public Class TransformUtil
        Private ReadOnly mpTransform As New XslCompiledTransform()
        Private ReadOnly mbOutputXML As Boolean

        ''' <param name="bOutputXML">True when the result is an XML document (written indented), False for text.</param>
        Public Sub New(ByVal sXslFile As String, ByVal bOutputXML As Boolean)
            mpTransform.Load(sXslFile)
            mbOutputXML = bOutputXML
        End Sub

        Public Sub New(ByVal domXsl As XmlDocument, ByVal bOutputXML As Boolean)
            mpTransform.Load(domXsl)
            mbOutputXML = bOutputXML
        End Sub

        Public Function TransformXML(ByVal sXml As String) As String
            Dim sw As New System.IO.StringWriter()
            Using reader As XmlReader = XmlReader.Create(New System.IO.StringReader(sXml))
                If mbOutputXML Then
                    Using writer As XmlWriter = XmlWriter.Create(sw, New XmlWriterSettings With {.Indent = True, .OmitXmlDeclaration = True})
                        mpTransform.Transform(reader, writer)
                    End Using
                Else
                    mpTransform.Transform(reader, Nothing, sw)
                End If
            End Using
            Return sw.ToString()
        End Function
    End Class

End Namespace
