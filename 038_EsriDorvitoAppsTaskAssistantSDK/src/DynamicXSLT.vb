Imports System.Xml

''' <summary>
''' Loads an XSLT template and adds one branch to its new-cmditem variable for each old-to-new
''' command entry.
''' </summary>
Public Class DynamicXSLT

    Private msTemplateFileName As String

    '************************************************************************************************
    '*** Create access to the XSLT file
    '************************************************************************************************
    Public Sub New(ByVal sTemplateFileName As String)
        msTemplateFileName = sTemplateFileName
    End Sub

    '************************************************************************************************
    '*** Build the XSLT document
    '************************************************************************************************
    Public Function BuildXSLT(ByVal parameters As System.Collections.IDictionary) As XmlDocument
        Dim result As New XmlDocument
        ' External DTDs and entities are not fetched while loading the template.
        result.XmlResolver = Nothing

        Dim oldCmdNode As XmlNode = Nothing
        Dim newCmdNode As XmlNode = Nothing
        Dim starsDotNode As XmlNode = Nothing
        Dim elseIfNode As XmlNode = Nothing

        ' Every failure is swallowed; the document is returned as far as it got, possibly empty or
        ' unchanged.
        Try

            '-- Load the XSLT template from disk
            result.Load(msTemplateFileName)

            '-- Use an Xpath expression to find a node in the XSLT template
            Dim nsmgr As New XmlNamespaceManager(result.NameTable)
            ' The prefix is arbitrary but must match the one used in the XPath below.
            nsmgr.AddNamespace("pfx", "http://www.w3.org/1999/XSL/Transform")

            '-- Get the new-cmditem
            newCmdNode = result.DocumentElement.SelectSingleNode("//pfx:variable[@name='new-cmditem']", nsmgr)
            ' A template without the variable comes back unmodified.
            If (newCmdNode Is Nothing) Then Return (result)

            '-- Get the child node.
            newCmdNode = newCmdNode.ChildNodes(0)

            '-- Get the last 3 child nodes to use for starts-with in new-cmditem
            Dim ChildCount As Integer = newCmdNode.ChildNodes.Count
            '-- Validate count for num nodes
            If (ChildCount <= 2) Then Return (result)

            '-- Get specific node pointers for long tag and short tag inserts
            starsDotNode = newCmdNode.ChildNodes(ChildCount - 3)  '-- This is the starts-with(xxx*) node
            ' Positions count from the end: with 7 children these are indexes 4, 5 and 6, in this
            ' order.
            oldCmdNode = newCmdNode.ChildNodes(ChildCount - 2)  '-- old-cmd long-tag node
            elseIfNode = newCmdNode.ChildNodes(ChildCount - 1)   '-- else-if node to use as formatter

            '-- Loop over the parameters and insert the items
            Dim enumerator As System.Collections.IDictionaryEnumerator = parameters.GetEnumerator()
            Dim newNode As XmlNode
            ' Insertion order follows the dictionary's enumeration order. A Nothing dictionary
            ' fails here and the loaded template is returned.
            Do While (enumerator.MoveNext)

                Dim de As System.Collections.DictionaryEntry
                de = CType(enumerator.Current, System.Collections.DictionaryEntry)

                ' A failing entry is skipped and the others are still added; the clone is inserted
                ' last, so a failed entry leaves the document untouched.
                Try

                    ' A key ending in "." is a prefix tag. Key "A.B." with value "C.D." fills the
                    ' template's placeholder text with those values.
                    If (de.Key.ToString.EndsWith(".")) Then
                        '-- The starts-with has an . at the end, assume a short tag
                        newNode = elseIfNode.CloneNode(True)

                        '-- Copy the "old"?? => <if test="starts-with($old-cmditem, 'oldparamname>
                        newNode.Attributes(0).Value = "starts-with($old-cmditem, '" & de.Key.ToString & "')"

                        '-- Get and also Replace the incoming param with the params from it
                        Dim sTextVal As String = newNode.ChildNodes(0).ChildNodes(0).ChildNodes(0).Attributes(0).Value
                        ' The key is substituted first, so a key that contains
                        ' "ESRI.New_xxxx.yyyy." has that part replaced by the value as well.
                        sTextVal = sTextVal.Replace("ESRI.xxxx.yyyy.", de.Key.ToString)
                        sTextVal = sTextVal.Replace("ESRI.New_xxxx.yyyy.", de.Value.ToString)

                        '-- Copy the "new"?? => <text>new-cmditem = concat('newnparamname', $old-cmditem-value)</text>
                        newNode.ChildNodes(0).ChildNodes(0).ChildNodes(0).Attributes(0).Value = sTextVal

                        '-- Get and also Replace the incoming param with the params from it
                        sTextVal = newNode.ChildNodes(0).ChildNodes(1).ChildNodes(0).Attributes(0).Value
                        sTextVal = sTextVal.Replace("ESRI.xxxx.yyyy.", de.Key.ToString)
                        sTextVal = sTextVal.Replace("ESRI.New_xxxx.yyyy.", de.Value.ToString)

                        '-- Copy the "new"?? => <text>new-cmditem = concat('newnparamname', $old-cmditem-value)</text>
                        newNode.ChildNodes(0).ChildNodes(1).ChildNodes(0).Attributes(0).Value = sTextVal

                        ' Each one goes directly after the else-if node, so short tags end up in
                        ' reverse enumeration order.
                        newCmdNode.InsertAfter(newNode, elseIfNode)

                    Else
                        '-- A long tag
                        newNode = starsDotNode.CloneNode(True)

                        '-- Potentially we were passed in ESRI.TOC_ a tag in the accepted format that we need to convert
                        If (de.Key.ToString.EndsWith(";")) Then
                            '-- <if test="starts-with($old-cmditem, 'oldparamname;')">
                            newNode.Attributes(0).Value = "starts-with($old-cmditem, '" & de.Key.ToString & "')"
                        Else
                            ' A ";" is added when missing: "A.B" tests starts-with($old-cmditem,
                            ' 'A.B;').
                            newNode.Attributes(0).Value = "starts-with($old-cmditem, '" & de.Key.ToString & ";')"
                        End If

                        '-- Set the new value => <text>newparamname</text>
                        newNode.ChildNodes(0).Value = de.Value.ToString

                        ' Inserted before the old-cmd node, so long tags keep their enumeration
                        ' order and all stay ahead of that node.
                        newCmdNode.InsertBefore(newNode, oldCmdNode)
                    End If

                Catch ex As Exception

                    '-- Just ignore the failure to insert a node

                End Try

            Loop

        Catch ex As Exception
            '-- Just ignore the failure to update the XSLT template!!!!
        End Try

        ' The original placeholder nodes remain in the result next to the inserted clones.
        Return (result)

    End Function

End Class
