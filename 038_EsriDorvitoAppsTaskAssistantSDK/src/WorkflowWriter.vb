Imports System.IO
Imports Esri.Dorvito.Common.XML.XMLSupport
Imports System.Text
Imports System.Windows.Forms
Imports System
Imports Esri.Dorvito.Apps.TaskAssistantSDK.StepInfoGlobal
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Holds an optional TaskAssistant and a StringBuilder that all three public write methods start
''' afresh, so each call returns only its own XML.
''' </summary>
Friend Class WorkflowWriter

    ''' <summary>
    ''' May be Nothing when the parameterless constructor is used. Edit templates then default to
    ''' True, and a whole-workflow write emits only the header and footer.
    ''' </summary>
    Private mta As TaskAssistant
    ''' <summary>
    ''' Output buffer shared with WriteWorkflowSteps, which only appends to it. A public write
    ''' method must create it before any recursion starts.
    ''' </summary>
    Private msBuf As System.Text.StringBuilder

    Sub New()
        mta = Nothing
    End Sub

    Sub New(ByVal ta As TaskAssistant)
        mta = ta
    End Sub

    ''' <summary>
    ''' Writes the workflow to the specified file.
    ''' </summary>
    Public Sub WriteWorkflowToFile(ByVal sFile As String)

        Dim sw As StreamWriter = Nothing

        Try
            ' The StreamWriter replaces any existing file. Passing Nothing writes the whole tree,
            ' and True keeps the header and footer even when no editable root exists.
            sw = New StreamWriter(sFile)
            sw.Write(WriteWorkflowToString(Nothing, True))
        Catch ex As Exception
            ' Any failure, whether opening the file or building the XML, is rethrown with the file
            ' name and the original exception. The Finally block still closes the writer.
            Throw New System.ApplicationException(String.Format(My.Resources.sWorkflowWriteError, sFile), ex)
        Finally
            If Not sw Is Nothing Then
                sw.Close()
            End If
            sw = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' There are three modes. Nothing writes every root of mta.TreeView. A root node writes itself
    ''' as root_task if it is not read-only. Any other node writes itself as task_step. The result
    ''' is an empty string when nothing was written and bAllowEmptyXML is False.
    ''' </summary>
    Public Function WriteWorkflowToString(ByVal tNode As TreeNode, ByVal bAllowEmptyXML As Boolean) As String

        msBuf = Nothing
        msBuf = New System.Text.StringBuilder(1024)

        'Output to the generated log file.
        Log("Begin Write Workflow" & vbCrLf & "-------------------------------------" & vbCrLf)

        msBuf.Append(StepInfoGlobal.sHEADER)

        Dim pStepInfo As StepInfo
        Dim tn As TreeNode
        ' Starting at 1 puts step content at Indent*2 characters and child task_step tags at depth
        ' 2. For example, with Indent 4 both sit 8 characters in.
        Dim intcurstep As Integer = 1

        'editing template flag
        Dim bUsingEditTemplates As Boolean = True
        If Not mta Is Nothing Then
            bUsingEditTemplates = mta.UsingEditTemplates
        End If
        ' Set when a root_task or task_step is written. It decides whether the
        ' header-and-footer-only result counts as empty.
        Dim bEditTemplateWritten As Boolean = False 'flag to indicate if edittemplate information was written

        If tNode Is Nothing Then
            If Not mta Is Nothing Then
                'If the workflow item has no author then use the MS Windows username
                If mta.WorkflowItem.Author.Length = 0 Then
                    mta.WorkflowItem.Author = System.Environment.UserName
                End If

                'The version is the build number, which comes directly from the registry
                Dim reg As New TAMRegistryHelper
                ' Each whole-workflow write replaces any stored version with the build number.
                mta.WorkflowItem.Version = reg.GetBuildVersion
                reg = Nothing

                mta.WorkflowItem.WriteToWorkflowXMLString(msBuf)

                For Each tn In mta.TreeView.Nodes
                    pStepInfo = CType(tn.Tag, StepInfo)
                    ' A read-only root is skipped together with its whole subtree.
                    If Not pStepInfo.ReadOnly Then
                        bEditTemplateWritten = True
                        msBuf.Append(sTab & "<root_task>" & vbNewLine)
                        pStepInfo.WriteToWorkflowXMLString(msBuf, bUsingEditTemplates, New String(sIndentChar, StepInfoGlobal.Indent * (intcurstep + 1)))
                        pStepInfo = Nothing
                        'go through step tree if any
                        WriteWorkflowSteps(tn, intcurstep + 1, bUsingEditTemplates)

                        'close out steps
                        msBuf.Append(StepInfoGlobal.sTab & "</root_task>" & vbNewLine)
                    End If
                Next tn
            End If
        Else
            ' A node with no parent is a top-level task, so it gets the root_task wrapper and the
            ' read-only check.
            If tNode.Parent Is Nothing Then
                tn = tNode
                pStepInfo = CType(tn.Tag, StepInfo)
                If Not pStepInfo.ReadOnly Then
                    bEditTemplateWritten = True
                    msBuf.Append(sTab & "<root_task>" & vbNewLine)
                    pStepInfo.WriteToWorkflowXMLString(msBuf, bUsingEditTemplates, New String(sIndentChar, StepInfoGlobal.Indent * (intcurstep + 1)))
                    pStepInfo = Nothing
                    'go through step tree if any
                    WriteWorkflowSteps(tn, intcurstep + 1, bUsingEditTemplates)
                    'close out step
                    msBuf.Append(StepInfoGlobal.sTab & "</root_task>" & vbNewLine)
                End If
            Else
                ' A child node is written even if its StepInfo is read-only, so this path always
                ' yields non-empty XML.
                bEditTemplateWritten = True
                msBuf.Append(StepInfoGlobal.sTab & "<task_step>" & vbNewLine)
                pStepInfo = CType(tNode.Tag, StepInfo)
                pStepInfo.WriteToWorkflowXMLString(msBuf, bUsingEditTemplates, New String(sIndentChar, StepInfoGlobal.Indent * (intcurstep + 1)))
                pStepInfo = Nothing
                'go through step tree if any
                WriteWorkflowSteps(tNode, intcurstep + 1, bUsingEditTemplates)
                'close out step
                msBuf.Append(StepInfoGlobal.sTab & "</task_step>" & vbNewLine)
            End If
        End If

        msBuf.Append(StepInfoGlobal.sFOOTER)

        ' With an editable step written, both branches return the same buffer text.
        If bEditTemplateWritten Then
            Return msBuf.ToString
        Else
            If bAllowEmptyXML Then
                Return msBuf.ToString
            Else
                Return ""
            End If
        End If

    End Function

    ''' <summary>
    ''' Writes one step with the header and footer but none of its child steps. Edit templates are
    ''' assumed on when there is no TaskAssistant.
    ''' </summary>
    Public Function WriteStepToString(ByVal pStepInfo As StepInfo) As String
        msBuf = Nothing
        msBuf = New System.Text.StringBuilder(1024)

        msBuf.Append(StepInfoGlobal.sHEADER)
        msBuf.Append(StepInfoGlobal.sTab & "<task_step>" & vbNewLine)
        If (mta Is Nothing) Then
            pStepInfo.WriteToWorkflowXMLString(msBuf, True, New String(sIndentChar, StepInfoGlobal.Indent * 2))
        Else
            pStepInfo.WriteToWorkflowXMLString(msBuf, mta.UsingEditTemplates, New String(sIndentChar, StepInfoGlobal.Indent * 2))
        End If
        msBuf.Append(StepInfoGlobal.sTab & "</task_step>" & vbNewLine)
        msBuf.Append(StepInfoGlobal.sFOOTER)

        Return msBuf.ToString()
    End Function

    'Save the workflow steps to the buffer
    'Loop through each node in the subtree, writing each step followed by its child steps.
    Private Sub WriteWorkflowSteps(ByVal nodeStep As TreeNode, ByVal depth As Integer, ByVal bUsingEditTemplates As Boolean)

        ' Tags at this level are indented depth*Indent characters. Step content and children go
        ' one level deeper, and recursion follows the tree depth.
        Dim s As String = New String(sIndentChar, depth * Indent)
        Dim ts As StepInfo

        Dim tn As TreeNode
        For Each tn In nodeStep.Nodes
            ' Add next step in the workflow sequence being written out
            ' Start task_step element
            msBuf.Append(s & "<task_step>" & vbNewLine)

            ' Every child Tag is cast to StepInfo with no ReadOnly check, so whole subtrees are
            ' written.
            ts = CType(tn.Tag, StepInfo)

            ' Write the step info
            ts.WriteToWorkflowXMLString(msBuf, bUsingEditTemplates, New String(sIndentChar, StepInfoGlobal.Indent * (depth + 1)))

            ' Write out child steps if present
            WriteWorkflowSteps(tn, depth + 1, bUsingEditTemplates)

            ' Task_step end element
            msBuf.Append(s & "</task_step>" & vbNewLine)
        Next tn

    End Sub

    ''' <summary>
    ''' Fetches the default logger on each call rather than keeping one in a field.
    ''' </summary>
    Private Sub Log(ByVal sMsg As String)
        Dim logger As BaseLogger = NewLogger.DefaultLogger
        logger.Log(sMsg)
    End Sub

    Private Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        Dim logger As BaseLogger = NewLogger.DefaultLogger
        logger.LogException(sMsg, ex)
    End Sub

End Class
