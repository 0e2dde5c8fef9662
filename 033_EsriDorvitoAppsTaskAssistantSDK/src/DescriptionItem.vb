Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Resources
Imports System.Text
Imports System.IO
Imports System.Drawing.Design
Imports System.Xml
Imports System.Windows.Forms

<Serializable()> _
<DefaultProperty("Description")> _
<TypeConverter(GetType(DescriptionItemConverter))> _
<Editor(GetType(DescriptionEditor), GetType(UITypeEditor))> _
<LocalizedDescription("DescAttDescriptionItem")> _
Partial Public Class DescriptionItem
    Implements IStepInfoComponentWorkflow, ICloneable, System.IComparable

    ''' <summary>
    ''' Holds one description in two forms, the RTF markup and its plain text. SetDescription and
    ''' Init always update both together.
    ''' </summary>
    Private msDescriptionRTF As String
    Private msDescription As String
    ''' <summary>
    ''' Hidden RichTextBox used to convert between RTF and plain text.
    ''' </summary>
    Private rtfEdit As New RichTextBox

#Region "constructors"

    ''' <summary>
    ''' constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Init()
    End Sub


    ''' <summary>
    ''' constructor
    ''' </summary>
    ''' <param name="sDescription">string.  value of description</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal sDescription As String)
        ' Accepts either RTF or plain text. SetDescription works out which one it is.
        SetDescription(sDescription)
    End Sub

    ''' <summary>
    ''' constructor.  copy constructor
    ''' </summary>
    ''' <param name="pDescription">descriptionitem to copy</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pDescription As DescriptionItem)

        'call default constructor first and then properly populate all object members using the copy method
        Me.New()
        ' Copies through SetDescription, so the source RTF is parsed again rather than assigned
        ' directly.
        CopyStepInfo(pDescription)
    End Sub


#End Region


#Region "properties"

    <Browsable(False), _
      System.ComponentModel.Description("DescAttDescriptionItem")> _
    Public Property Description() As String
        Get
            Return msDescriptionRTF
        End Get
        Set(ByVal Value As String)
            SetDescription(Value)
        End Set
    End Property

    <Browsable(False), _
      System.ComponentModel.Description("DescAttDescriptionItem")> _
    Public ReadOnly Property DescriptionTextLength() As Integer
        Get
            ' Length of the plain text, not of the RTF markup.
            Return msDescription.Length
        End Get
    End Property

    <Browsable(False), _
      System.ComponentModel.Description("DescAttDescriptionItem")> _
    Public ReadOnly Property DescriptionText() As String
        Get
            Return msDescription
        End Get
    End Property
#End Region


#Region "interface methods"

    ''' <summary>
    ''' comparison method for concrete object
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

        ' Ordering is case-insensitive and uses the plain text. obj must be a non-null
        ' DescriptionItem, or the cast or call throws.
        Return ToStringInternal().ToLower().CompareTo(CType(obj, DescriptionItem).ToStringInternal().ToLower())

    End Function

#End Region


#Region "public methods"

    ''' <summary>
    ''' copies the plain description text of the DescriptionItem passed in
    ''' </summary>
    ''' <param name="pStepInfoSource">stepinfo to copy the text from</param>
    ''' <remarks></remarks>
    Public Sub CopyDescriptionText(ByVal pStepInfoSource As IStepInfoComponentWorkflow)
        Dim DescriptionInfoSource As DescriptionItem = CType(pStepInfoSource, DescriptionItem)
        If Not DescriptionInfoSource Is Nothing Then
            Try
                ' Only plain text is loaded, so the rebuilt RTF drops all of the source's
                ' formatting.
                rtfEdit.Text = DescriptionInfoSource.DescriptionText
                msDescription = DescriptionInfoSource.DescriptionText
                msDescriptionRTF = rtfEdit.Rtf
            Catch ex As Exception

            End Try

        Else
            ' A null source resets both forms to empty strings.
            Init()
        End If
    End Sub

    ''' <summary>
    ''' to copy an input Descriptioninfo to an instance
    ''' </summary>
    ''' <param name="pStepInfoSource">DescriptionItem:  source to copy from</param>
    ''' <remarks></remarks>
    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        Dim DescriptionInfoSource As DescriptionItem = CType(pStepInfoSource, DescriptionItem)
        If Not DescriptionInfoSource Is Nothing Then
            SetDescription(DescriptionInfoSource.Description)

        Else
            Init()
        End If
    End Sub

    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode
        ' The node text may be RTF or plain text. SetDescription decides which.
        SetDescription(pNode.InnerText)

    End Sub

    Public Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString

        ' An empty description is written as a self-closing description element.
        If msDescriptionRTF.Length > 0 Then
            Dim bInitRTFbyDes As Boolean = False
            ' The prefix is the dialog's default RTF header, the same markup the designer places
            ' in rtb. Only RTF that departs from this default is saved as descriptionRTF.
            If msDescriptionRTF.StartsWith("{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}" + vbCrLf + "\viewkind4\uc1\pard\f0\fs17") Then
                ' Any of these control words means formatting changed inside the text: bold,
                ' italic, underline or strike turned off, centre or right alignment, or colour
                ' reset. In that case the RTF must be kept.
                If msDescriptionRTF.Contains("\b0") _
                    Or msDescriptionRTF.Contains("\i0") _
                    Or msDescriptionRTF.Contains("\ulnone") _
                    Or msDescriptionRTF.Contains("\strike0") _
                    Or msDescriptionRTF.Contains("\qc") _
                    Or msDescriptionRTF.Contains("\qr") _
                    Or msDescriptionRTF.Contains("\cf0") _
                    Then

                    bInitRTFbyDes = True
                Else
                    ' we delete all of the undetermined segments, then delete the beginning and ending, if \fs still have,
                    ' they mean there is some other Font size, we have to save RTF text in file. 
                    Dim sTempRTF As String = msDescriptionRTF.Replace("{\rtf1\ansi\ansicpg1252\deff0\deflang1033{\fonttbl{\f0\fnil\fcharset0 Microsoft Sans Serif;}}" + vbCrLf + "\viewkind4\uc1\pard\f0\fs17", "")
                    If sTempRTF.Contains("\fs") Then
                        bInitRTFbyDes = True
                    End If
                End If
            Else
                bInitRTFbyDes = True
            End If
            If bInitRTFbyDes Then
                ' Formatted descriptions write both elements. The plain-text description element
                ' is written in every non-empty case.
                sBuf.Append(sIndent + "<descriptionRTF><![CDATA[" + msDescriptionRTF + "]]></descriptionRTF>" + vbCrLf)
                sBuf.Append(sIndent + "<description><![CDATA[" + msDescription + "]]></description>" + vbCrLf)
            Else
                sBuf.Append(sIndent + "<description><![CDATA[" + msDescription + "]]></description>" + vbCrLf)
            End If
        Else
            sBuf.Append(sIndent + "<description/>" + vbCrLf)
        End If


    End Sub

#End Region


#Region "protected methods"

    ''' <summary>
    ''' implementation for configfromstring method of interface.  used in aggregate objects that 
    ''' the parent step uses to collect attribute modifications.
    ''' </summary>
    ''' <param name="sValue">string.  input delimited value to convert from string to real data object.</param>
    ''' <remarks></remarks>
    Protected Friend Overridable Sub ConfigFromString(ByVal sValue As String)
        ' Empty input leaves the current value unchanged instead of clearing it.
        If sValue.Length > 0 Then

            SetDescription(sValue)
        End If
    End Sub

    ''' <summary>
    ''' implementation for converttostring method of interface. constructs and returns string representation of object.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Friend Overridable Function ConvertToString() As String

        Return ToStringInternal()

    End Function

#End Region


#Region "internal (friend) methods"

    Private Function CloneMe() As Object Implements ICloneable.Clone

        ' Returns a new instance built by the copy constructor.
        Return New DescriptionItem(Me)

    End Function

    Public Shadows Function Clone() As DescriptionItem

        Return CType(Me.CloneMe, DescriptionItem)

    End Function

    Protected Friend Function ToStringInternal() As String
        ' The plain text is used for sorting and string conversion.
        Return msDescription

    End Function

#End Region


#Region "overloads"

    ''' <summary>
    ''' to return a string representation of the object
    ''' </summary>
    ''' <returns>sLayer:  string representation of object instance</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String

        'urgh.  sorting on the property browser, the dropdown is sorted lexicographically
        ' control manipulates on the value, without asking user to re-sort
        ' use space to put item at bottom of drop down or use "z" to put item at bottom of value
        '   +2000226:  descriptionitem, editedstepinfo, deletedstepinfo, editgraphic sorted in drop down
        Return " "
    End Function

#End Region

#Region "private methods"

    ''' <summary>
    ''' initialize RTF and plain text description variables
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init()

        ' Both forms become empty together, so the zero-length test in WriteToWorkflowXMLString
        ' covers both.
        msDescriptionRTF = ""
        msDescription = ""
    End Sub

    Private Sub SetDescription(ByVal sRTF As String)
        ' Empty input clears both forms.
        If sRTF.Length = 0 Then
            ' if input length is 0, do what we do for empty case
            Init()
            Return
        End If

        Dim bFoundRTFFormat As Boolean = False
        Try
            ' first, try to render it as RTF.
            rtfEdit.Rtf = sRTF
            msDescriptionRTF = sRTF
            msDescription = rtfEdit.Text
            bFoundRTFFormat = True

        Catch ex As Exception
            ' if exceptions thrown, assume text only
            bFoundRTFFormat = False
        End Try

        If Not bFoundRTFFormat Then

            Try
                ' then, try to render it as Text.
                rtfEdit.Text = sRTF
                msDescription = sRTF
                msDescriptionRTF = rtfEdit.Rtf

            Catch ex As Exception

            End Try
        End If

    End Sub
#End Region

End Class
