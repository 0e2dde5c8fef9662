' Supplies property-grid support types: a holder for comma-separated parameters and three classes
' that swap fixed English keys for text from the project's resources. LocalizedCategoryAttribute
' and LocalizedDescriptionAttribute let a PropertyGrid show localized category headings and help
' text. Each maps the key passed to its constructor onto a resource string and falls back to the
' base attribute's own text when no key matches. LocalizedEnumConverter does the same for enum
' values in both directions. It builds two lookup tables lazily on the first conversion call and
' shares them between ConvertFrom and ConvertTo. ParamItem stands apart from the others: it keeps
' the parts of a split parameter so the first can be shown alone and the whole rejoined.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Runtime.InteropServices
Imports Esri.Dorvito
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.WinForms
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.ConfigFile
Imports Esri.Dorvito.Common.CommonUtils
Imports Esri.Dorvito.Common.ImageUtils



''' <summary>
''' Helper class stores the comma separated parts of a parameter
''' </summary>
Class ParamItem
    ''' <summary>
    ''' Holds each comma-separated part as an untrimmed string in its original order. The list is
    ''' never empty after construction, because Split always returns at least one element and the
    ''' no-comma branch adds the whole input.
    ''' </summary>
    Private mItems As New ArrayList()
    Sub New(ByVal sItem As String)
        ' Input without a comma, including an empty string, is stored as a single item. Example:
        ' "a,b,c" yields three items a, b and c, while "abc" yields one.
        If sItem.Contains(",") Then
            Dim ss As String
            ' Splitting keeps empty parts, so "a,,b" stores a, an empty string and b, and a
            ' trailing comma adds a final empty item.
            Dim sArray As String() = sItem.Split(",".ToCharArray)
            For Each ss In sArray
                mItems.Add(ss)
            Next
        Else
            mItems.Add(sItem)
        End If
    End Sub

    ''' <summary>
    ''' String without comma
    ''' </summary>
    Overrides Function ToString() As String
        ' Returns only the first part, unchanged rather than trimmed; the trim is used just to
        ' treat a blank first part as empty. Example: " x,y" returns " x", while " ,y" returns an
        ' empty string.
        If mItems.Count > 0 Then
            If mItems(0).ToString.Trim.Length > 0 Then
                Return CStr(mItems(0))
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Rebuilds the comma-joined text from every stored part, so "a,,b" comes back exactly as it
    ''' went in.
    ''' </summary>
    Function ToStringInternal() As String
        Dim s As String
        Dim stmp As String = ""
        For Each s In mItems
            ' Appends each part followed by a comma, so parts a and b give "a,b," before the last
            ' comma is removed.
            stmp += s + ","
        Next
        ' Drops the one trailing comma; with a single empty item the loop gives "," and this
        ' leaves an empty string.
        If stmp.Length > 0 Then
            stmp = stmp.Substring(0, stmp.Length - 1)
        End If
        Return stmp
    End Function

End Class


''' <summary>
''' Category attribute whose heading text is looked up in the project resources; CategoryAttribute
''' calls GetLocalizedString when its Category text is first read.
''' </summary>
Public Class LocalizedCategoryAttribute
    Inherits CategoryAttribute

    Public Sub New(ByVal sCategory As String)
        MyBase.New(sCategory)
    End Sub

    ''' <summary>
    ''' Maps a category key case-insensitively to its resource string; keys not in the list, and any
    ''' exception such as one from a Nothing value, fall back to the base result.
    ''' </summary>
    Protected Overrides Function GetLocalizedString(ByVal value As String) As String
        ' Taken first so every exit path has a fallback; the base supplies built-in text only for
        ' standard category names, and when it has none CategoryAttribute keeps the key itself as
        ' the heading.
        Dim sdefault As String = MyBase.GetLocalizedString(value)
        Try
            ' ToLower makes the match case-insensitive, so "Application" and "APPLICATION" both
            ' match; the "appearance" and "behavior" branches replace the base class's built-in
            ' text for those standard names.
            If value.ToLower.CompareTo("application") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryApplication
            ElseIf value.ToLower.CompareTo("appearance") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryAppearance
            ElseIf value.ToLower.CompareTo("arcmap") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryArcmap
            ElseIf value.ToLower.CompareTo("edit") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryEdit
            ElseIf value.ToLower.CompareTo("design") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryDesign
            ElseIf value.ToLower.CompareTo("storage") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryStorage
            ElseIf value.ToLower.CompareTo("behavior") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryBehavior
            ElseIf value.ToLower.CompareTo("snapping") = 0 Then
                Return My.Resources.Resources.sPropGridCategorySnapping
            ElseIf value.ToLower.CompareTo("toc") = 0 Then
                Return My.Resources.Resources.sPropGridCategoryTOC
            End If

        Catch ex As Exception
            ' Return the default on any error
        End Try
        Return sdefault
    End Function
End Class

''' <summary>
''' Description attribute whose constructor argument is a lookup key rather than display text; the
''' property grid reads Description and receives the resource string the key selects.
''' </summary>
Public Class LocalizedDescriptionAttribute
    Inherits DescriptionAttribute

    ''' <summary>
    ''' Most keys are compared after ToLower and so match in any case, but the DescAttLayerInfo keys
    ''' are compared exactly and must use this casing. Example: "DescAttName" and "descattname" both
    ''' give the name description, while "descattlayerinfovisible" falls through to the base text.
    ''' </summary>
    Public Overrides ReadOnly Property Description() As String
        Get
            If DescriptionValue.ToLower.CompareTo("descattname") = 0 Then
                Return My.Resources.Resources.sPropGridDescName
            ElseIf DescriptionValue.ToLower.CompareTo("descattdesc") = 0 Then
                Return My.Resources.Resources.sPropGridDescDescription
            ElseIf DescriptionValue.ToLower.CompareTo("descattid") = 0 Then
                Return My.Resources.Resources.sPropGridDescId
            ElseIf DescriptionValue.ToLower.CompareTo("descattnodestyle") = 0 Then
                Return My.Resources.Resources.sPropGridDescNodeStyle
            ElseIf DescriptionValue.ToLower.CompareTo("descattdataframe") = 0 Then
                Return My.Resources.Resources.sPropGridDescDataFrame
            ElseIf DescriptionValue.ToLower.CompareTo("descattedittask") = 0 Then
                Return My.Resources.Resources.sPropGridDescEditTask
            ElseIf DescriptionValue.ToLower.CompareTo("descatttemplate") = 0 Then
                Return My.Resources.Resources.sPropGridDescTemplate
            ElseIf DescriptionValue.ToLower.CompareTo("descatttargetlayer") = 0 Then
                Return My.Resources.Resources.sPropGridDescTargetLayer
            ElseIf DescriptionValue.ToLower.CompareTo("descattcommands") = 0 Then
                Return My.Resources.Resources.sPropGridDescCommands
            ElseIf DescriptionValue.ToLower.CompareTo("descattcommanditems") = 0 Then
                Return My.Resources.Resources.sPropGridDescCommandItems
            ElseIf DescriptionValue.ToLower.CompareTo("descattlayers") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayers
            ElseIf DescriptionValue.ToLower.CompareTo("descattlayeritems") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerItems
            ElseIf DescriptionValue.ToLower.CompareTo("descattgp") = 0 Then
                Return My.Resources.Resources.sPropGridDescGeoprocessing
            ElseIf DescriptionValue.ToLower.CompareTo("descattgpitems") = 0 Then
                Return My.Resources.Resources.sPropGridDescGPItems
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagents") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapping
            ElseIf DescriptionValue.ToLower.CompareTo("descatttreenode") = 0 Then
                Return My.Resources.Resources.sPropGridDescTreeNode
            ElseIf DescriptionValue.ToLower.CompareTo("descattvalidationerrs") = 0 Then
                Return My.Resources.Resources.sPropGridDescValidationErrors
            ElseIf DescriptionValue.ToLower.CompareTo("descattunsupportedelements") = 0 Then
                Return My.Resources.Resources.sPropGridDescUnsupportedElements
            ElseIf DescriptionValue.ToLower.CompareTo("descattlinkedsteps") = 0 Then
                Return My.Resources.Resources.sPropGridDescLinkedSteps
            ElseIf DescriptionValue.ToLower.CompareTo("descatteditmode") = 0 Then
                Return My.Resources.Resources.sPropGridDescEditFlag
            ElseIf DescriptionValue.ToLower.CompareTo("descatteditlabel") = 0 Then
                Return My.Resources.Resources.sPropGridDescEditLabel
            ElseIf DescriptionValue.ToLower.CompareTo("descattforceproperties") = 0 Then
                Return My.Resources.Resources.sPropGridDescOverride
            ElseIf DescriptionValue.ToLower.CompareTo("descattreadonly") = 0 Then
                Return My.Resources.Resources.sPropGridDescReadOnly
            ElseIf DescriptionValue.ToLower.CompareTo("descattstepinfo") = 0 Then
                Return My.Resources.Resources.sPropGridStepInfo
            ElseIf DescriptionValue.ToLower.CompareTo("descattusingclassicsnapping") = 0 Then
                Return My.Resources.Resources.sPropGridDescUsingClassicSnapping
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapping") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapping
            ElseIf DescriptionValue.ToLower.CompareTo("descatttargetlayername") = 0 Then
                Return My.Resources.Resources.sPropGridDescTargetLayerName
            ElseIf DescriptionValue.ToLower.CompareTo("descatttargetlayersubtype") = 0 Then
                Return My.Resources.Resources.sPropGridDescTargetLayerSubtype
            ElseIf DescriptionValue.ToLower.CompareTo("descattselecttargetlayer") = 0 Then
                Return My.Resources.Resources.sPropGridDescSelectTargetLayer
            ElseIf DescriptionValue.ToLower.CompareTo("descattselecttargetlayersubtype") = 0 Then
                Return My.Resources.Resources.sPropGridDescSelectTargetLayerSubtype
            ElseIf DescriptionValue.ToLower.CompareTo("descatttargetlayerdataframe") = 0 Then
                Return My.Resources.Resources.sPropGridDescTargetlayerDataframe
            ElseIf DescriptionValue.ToLower.CompareTo("descatttargetlayeritem") = 0 Then
                Return My.Resources.Resources.sPropGridTargetLayerItem
            ElseIf DescriptionValue.ToLower.CompareTo("descattdescriptionitem") = 0 Then
                Return My.Resources.Resources.sPropGridDescriptionItem
            ElseIf DescriptionValue.ToLower.CompareTo("descattconstructiontoolname") = 0 Then
                Return My.Resources.Resources.sPropGridDescConstructionToolName
            ElseIf DescriptionValue.ToLower.CompareTo("descattconstructiontoolcategory") = 0 Then
                Return My.Resources.Resources.sPropGridDescConstructionToolCategory
            ElseIf DescriptionValue.ToLower.CompareTo("descattselectconstructiontool") = 0 Then
                Return My.Resources.Resources.sPropGridDescSelectConstructionTool
            ElseIf DescriptionValue.ToLower.CompareTo("descattselectconstructiontoolcategory") = 0 Then
                Return My.Resources.Resources.sPropGridDescSelectConstructionToolCategory
            ElseIf DescriptionValue.ToLower.CompareTo("descattconstructiontoolitem") = 0 Then
                Return My.Resources.Resources.sPropGridConstructionToolItem
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentperp") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapPerp
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentedge") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapEdge
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentvertex") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapVertex
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagenttoponode") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapTopology
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentsurvey") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapSurvey
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentcenterline") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapCenterline
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentcorner") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapCorner
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentintersection") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapIntersection
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentend") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapEnd
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentsolid") = 0 Then
                Return My.Resources.Resources.sPropGridDescSnapSolid
            ElseIf DescriptionValue.ToLower.CompareTo("descattsnapagentinfo") = 0 Then
                Return My.Resources.Resources.sPropGridSnapAgentInfo
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoHighlight") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoTOCHighlight
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoSelectable") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoSelectable
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoVisible") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoVisible
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoAllTOC") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoAllTOC
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoEnd") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoEnd
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoEdge") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoEdge
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoVertex") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoVertex
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoAllSnapping") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoAllSnapping
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoSubtype") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoSubtype
            ElseIf DescriptionValue.CompareTo("DescAttLayerInfoName") = 0 Then
                Return My.Resources.Resources.sPropGridDescLayerInfoName
            ElseIf DescriptionValue.ToLower.CompareTo("descattstylename") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleName
            ElseIf DescriptionValue.ToLower.CompareTo("descattstylefile") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleFile
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyledirty") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleDirty
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleimageindex") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleImageIndex
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleselectedimageindex") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleSelectedImageIndex
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleparentimageindex") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleParentImageIndex
            ElseIf DescriptionValue.ToLower.CompareTo("descattstylereserved") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleReserved
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleimage") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleImage
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleparentimage") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleParentImage
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyleselectedimage") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleSelectedImage
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyletextcolor") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleTextColor
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyletextbold") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleTextBold
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyletextitalics") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleTextItalics
            ElseIf DescriptionValue.ToLower.CompareTo("descattstyletextunderline") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleTextUnderline
            ElseIf DescriptionValue.ToLower.CompareTo("descattstylefont") = 0 Then
                Return My.Resources.Resources.sPropGridDescStyleFont
            Else
                Return MyBase.Description
            End If
        End Get
    End Property

    ''' <summary>
    ''' The argument is kept as DescriptionValue and is only resolved when Description is read.
    ''' </summary>
    Public Sub New(ByVal sDesc As String)
        MyBase.New(sDesc)
    End Sub


End Class


''' <summary>
''' Enum converter that shows resource strings in place of member names and accepts those strings
''' back; anything the tables do not cover goes to EnumConverter's own parsing and formatting.
''' </summary>
Public Class LocalizedEnumConverter
    Inherits EnumConverter
    ''' <summary>
    ''' Maps display text to the enum value. It stays Nothing until the first conversion call, which
    ''' is how GetLookupTables knows both tables still need building.
    ''' </summary>
    Private StringToEnumVal As Hashtable = Nothing
    ''' <summary>
    ''' Maps a "TypeName_MemberName" key, such as enumChangeState_On, to its display text.
    ''' </summary>
    Private EnumValToString As Hashtable = Nothing
    Public Sub New(ByVal type As Type)
        MyBase.New(type)
    End Sub

    ''' <summary>
    ''' Builds both tables once, from the enum's standard values; each conversion calls this first,
    ''' so neither table is read before it exists.
    ''' </summary>
    Private Sub GetLookupTables()
        If StringToEnumVal Is Nothing Then
            StringToEnumVal = New Hashtable
            EnumValToString = New Hashtable

            MyBase.GetStandardValues()
            Dim sStringEnum As String = ""
            For Each obj As Object In MyBase.GetStandardValues
                ' The key combines the runtime type name and the member name, so the branches
                ' below match only an enum type named enumChangeState, whose Off, On and Unchanged
                ' members get their resource text.
                Dim sEnum As String = String.Format("{0}_{1}", obj.GetType().Name, obj.ToString())
                If sEnum.CompareTo("enumChangeState_Off") = 0 Then
                    sStringEnum = My.Resources.Resources.sEnumChangeStateOff
                ElseIf sEnum.CompareTo("enumChangeState_On") = 0 Then
                    sStringEnum = My.Resources.Resources.sEnumChangeStateOn
                ElseIf sEnum.CompareTo("enumChangeState_Unchanged") = 0 Then
                    sStringEnum = My.Resources.Resources.sEnumChangeStateUnchanged
                End If
                ' Adds a pair only once some display text has been chosen. The ContainsKey checks
                ' keep the first pair when two members produce the same text or key, since
                ' Hashtable.Add throws on a duplicate key.
                If sStringEnum.Length > 0 Then
                    If Not StringToEnumVal.ContainsKey(sStringEnum) Then
                        StringToEnumVal.Add(sStringEnum, obj)
                    End If
                    If Not EnumValToString.ContainsKey(sEnum) Then
                        EnumValToString.Add(sEnum, sStringEnum)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Converts text from the grid back to an enum value, trying the localized table first.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        GetLookupTables()
        If TypeOf (value) Is String Then
            Dim obj As Object = Nothing
            Try
                ' The Hashtable indexer returns Nothing for text not in the table, which sends it
                ' to the base parser. For example, the On resource text maps to the On member,
                ' while the plain member name "On" is parsed by EnumConverter.
                obj = StringToEnumVal(CStr(value))
            Catch ex As Exception

            End Try
            If obj Is Nothing Then
                obj = MyBase.ConvertFrom(context, culture, value)
            End If
            Return obj
        End If
        ' Non-string input goes straight to the base converter.
        Return MyBase.ConvertFrom(context, culture, value)
    End Function

    ''' <summary>
    ''' Converts an enum value to the text shown in the grid, building its key in the same format
    ''' GetLookupTables used.
    ''' </summary>
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        GetLookupTables()
        ' Only string conversions of a non-Nothing value consult the table; other destination
        ' types and Nothing values use the base conversion.
        If value IsNot Nothing And destinationType Is GetType(System.String) Then
            Dim sEnum As String = String.Format("{0}_{1}", value.GetType().Name, value.ToString())
            Try
                ' An exception from the lookup is swallowed and control falls through to the base
                ' conversion below.
                Return EnumValToString(sEnum)
            Catch ex As Exception
                ' Default to base method
            End Try
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
End Class
