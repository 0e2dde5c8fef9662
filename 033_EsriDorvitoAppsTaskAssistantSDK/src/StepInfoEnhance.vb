Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Xml
Imports System.Text

Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Windows.Components.External
Imports Esri.Dorvito.Windows.Controls
Imports System.Collections.Specialized

''' <summary>
''' Holds StepInfoStyle entries and finds them by name through StepInfoStyle.CompareTo(String),
''' so name matching follows that method's rules. Duplicate names are allowed; lookups return
''' the first match.
''' </summary>
<Serializable()> _
Public Class StepInfoStyleList
    Inherits CollectionBase

    '#Region "StepInfoStyleList methods"
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' To add a styleinfo to the list.
    ''' </summary>
    ''' <param name="pStepInfoStyle"></param>
    ''' <remarks></remarks>
    Public Sub Add(ByVal pStepInfoStyle As StepInfoStyle)
        List.Add(pStepInfoStyle)
    End Sub

    ''' <summary>
    ''' To remove the style from the list
    ''' </summary>
    ''' <param name="pStepInfoStyle"></param>
    ''' <remarks></remarks>
    Public Sub Remove(ByVal pStepInfoStyle As StepInfoStyle)
        ' The guard is by name, so a style whose name is not in the list is ignored without
        ' error.
        If (Me.Contains(pStepInfoStyle.Name)) Then
            List.Remove(pStepInfoStyle)
        End If
    End Sub

    ''' <summary>
    ''' To remove the style which stylename is sStyleName from the list.
    ''' </summary>
    ''' <param name="sStyleName"></param>
    ''' <remarks></remarks>
    Public Sub Remove(ByVal sStyleName As String)
        If (Me.Contains(sStyleName)) Then
            ' FindStyle returns the first style with this name, so with duplicate names only
            ' that first one is removed.
            List.Remove(FindStyle(sStyleName))
        End If
    End Sub

    ''' <summary>
    ''' To check if a style exists in list by stylename.
    ''' </summary>
    ''' <param name="sStyleName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Contains(ByVal sStyleName As String) As Boolean
        ' Linear scan that stops at the first match; an empty list returns False.
        Dim enumObj As System.Collections.IEnumerator = List.GetEnumerator
        While enumObj.MoveNext
            If (CType(enumObj.Current, StepInfoStyle).CompareTo(sStyleName) = 0) Then
                Return True
            End If
        End While
        Return False
    End Function

    ''' <summary>
    ''' To find a style in list by its Style name. It returns the style if already exists. Otherwise, it returns nothing.
    ''' </summary>
    ''' <param name="sStyleName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindStyle(ByVal sStyleName As String) As StepInfoStyle
        ' Returns the first style in list order whose name matches, or Nothing if none does or
        ' the list is empty.
        Dim enumObj As System.Collections.IEnumerator = List.GetEnumerator
        While enumObj.MoveNext
            If (CType(enumObj.Current, StepInfoStyle).CompareTo(sStyleName) = 0) Then
                Return CType(enumObj.Current, StepInfoStyle)
            End If
        End While
        Return Nothing
    End Function
    ''' <summary>
    ''' An index outside 0 to Count - 1 makes CollectionBase throw ArgumentOutOfRangeException.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As StepInfoStyle
        Get
            Item = _
                CType(List.Item(index), StepInfoStyle)
        End Get
        Set(ByVal Value As StepInfoStyle)
            List.Item(index) = Value
        End Set
    End Property
    '#End Region
End Class
''' <summary>
''' UI class for feature step entry in the steplist tree
''' </summary>
''' <remarks></remarks>
<Serializable(), Editor(GetType(StepInfoStyleItemEditor), GetType(UITypeEditor))> _
Public Class StepNodeStyleInfo
    Implements ICloneable

#Region "StepNodeStyleInfo member variables and properties"
    ''' <summary>
    ''' May be Nothing; ToString then returns an empty string.
    ''' </summary>
    Private mStyle As StepInfoStyle

    ''' <summary>Creates a new instance of StepNodeStyleInfo</summary>
    ''' <remarks>
    '''   Initializes the style to Nothing.
    ''' </remarks>
    Public Sub New()
        MyBase.New()

        mStyle = Nothing
    End Sub

    ''' <summary>Creates a new instance of a StepNodeStyleInfo</summary>
    ''' <remarks>
    '''   Initializes a new instance of StepNodeStyleInfo
    ''' </remarks>
    Public Sub New(ByVal nodeStyle As StepInfoStyle)
        MyBase.New()

        mStyle = nodeStyle
    End Sub

    ''' <summary>Gets the style for the node</summary>
    Public ReadOnly Property Style() As StepInfoStyle
        Get
            Return mStyle
        End Get
    End Property

    ''' <summary>Overrides the object's ToString() method</summary>
    Public Overrides Function ToString() As String
        If (Not mStyle Is Nothing) Then
            Return mStyle.Name
        Else
            Return ""
        End If
    End Function

    ''' <summary>Creates a copy of StepNodeStyleInfo object</summary>
    Protected Overridable Function CloneMe() As Object
        ' The new instance refers to the same StepInfoStyle object as this one, so a change to
        ' the style shows through both.
        Return New StepNodeStyleInfo(mStyle)
    End Function

    ''' <summary>Creates a copy of StepNodeStyleInfo object</summary>
    Public Overridable Function Clone() As Object Implements System.ICloneable.Clone
        ' A derived class overriding CloneMe must return a StepNodeStyleInfo or subclass, or
        ' this cast throws.
        Return CType(CloneMe(), StepNodeStyleInfo)
    End Function
#End Region
End Class

''' <summary>
''' Keeps one saved state per style object so edits can be undone. Styles are the dictionary
''' keys and are changed in place on reset.
''' </summary>
Public Class StyleResetProvider
    Private mDictReset As New HybridDictionary

    Private Class StyleReset
        Implements IComparable
        Public mpOrig As StepInfoStyle
        Public mpCopy As StepInfoStyle
        Public Sub New(ByVal pOrig As StepInfoStyle)
            mpOrig = pOrig
            ' The copy is the state Reset restores from. It is made once, here, and only
            ' UpdateStyleReset replaces it.
            mpCopy = New StepInfoStyle(pOrig)
        End Sub

        Public Sub Reset(ByVal pOrig As StepInfoStyle)
            ' The saved copy is only read, so Reset can be called any number of times and
            ' always returns to the same state.
            pOrig.CopyStyleInfo(mpCopy, False)
            pOrig.IsDirty = False
        End Sub

        ''' <summary>
        ''' Compare styles and order in original styles
        ''' </summary>
        ''' <param name="obj"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
            Dim iRet As Integer = mpOrig.CompareTo(obj)
            If iRet = 0 Then
                ' Equal ordering is not enough: only the very same style instance compares as
                ' 0, and any other equal-ordering style sorts after it.
                If mpOrig Is CType(obj, StepInfoStyle) Then
                    Return 0
                Else
                    Return 1
                End If
            Else

                Return iRet
            End If
        End Function
    End Class
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Add a style to the dictionary. It will store "a copy" of the style for later reset.
    ''' </summary>
    ''' <param name="pStepInfoStyle"></param>
    ''' <remarks></remarks>
    Public Sub AddStyleToReset(ByVal pStepInfoStyle As StepInfoStyle)
        ' A style that is already registered keeps its first saved state; use UpdateStyleReset
        ' to take a new one.
        If Not mDictReset.Contains(pStepInfoStyle) Then
            mDictReset.Add(pStepInfoStyle, New StyleReset(pStepInfoStyle))
        End If
    End Sub

    Public Sub UpdateStyleReset(ByVal pStepInfoStyle As StepInfoStyle)
        Try
            ' Remove comes first because HybridDictionary.Add throws on a key that is already
            ' present. Afterwards, resets go back to the style's state at this call.
            mDictReset.Remove(pStepInfoStyle)
        Catch
        End Try
        mDictReset.Add(pStepInfoStyle, New StyleReset(pStepInfoStyle))
    End Sub

    ''' <summary>
    ''' Perform style reset for pStepInfoStyle. The style is updated to its stored state and its style edited flag "IsDirty" is reset to False.
    ''' </summary>
    ''' <param name="pStepInfoStyle"></param>
    ''' <remarks></remarks>
    Public Function DoStyleReset(ByVal pStepInfoStyle As StepInfoStyle) As StepInfoStyle

        ' An unregistered style gives Nothing here and is returned unchanged.
        Dim pStyleReset As Object = mDictReset.Item(pStepInfoStyle)
        If Not pStyleReset Is Nothing Then
            CType(pStyleReset, StyleReset).Reset(pStepInfoStyle)
        End If
        ' The same object that was passed in, now restored in place.
        Return pStepInfoStyle
    End Function

    ''' <summary>
    ''' Perform style reset for all stored styles. Each original style is updated to its stored state.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DoStyleResetForAll()
        ' Restores every registered style in place and clears its IsDirty flag. The saved
        ' copies stay, so later calls restore the same states.
        For Each pStyleReset As StyleReset In mDictReset.Values
            pStyleReset.Reset(pStyleReset.mpOrig)
        Next
    End Sub
End Class

Public Class TargetLayerEditor
    Inherits UITypeEditor
    ''' <summary>
    ''' Set to True each time the drop-down is shown; this class never sets it back to False.
    ''' </summary>
    Public Shared ControlInvoked As Boolean
#Region "TargetLayerEditor methods"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        ' Uses the IWindowsFormsEditorService to display a 
        ' drop-down UI in the Properties window.
        Dim editorService As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        ' value is expected to be a TargetLayerItem or Nothing; any other type makes this cast
        ' throw.
        Dim pTLayer As TargetLayerItem = CType(value, TargetLayerItem)
        Dim ctrl As New TargetLayerEditorCtl(editorService)
        ' If an editorService instance is available 
        Dim df As String = ""
        ' The current item's data frame picks which layers are listed; with no current item an
        ' empty name is passed.
        If Not pTLayer Is Nothing Then
            df = pTLayer.DataFrameName
        End If
        ' The tree is filled even without an editor service. In that case the incoming value
        ' is returned as is, or Nothing if its layer name is empty.
        ctrl.InitTargetLayerSelections(StepConfiguration.Instance.GetLayerItems(df), pTLayer)
        If (Not editorService Is Nothing) Then

            ' From here the result comes only from the control. DropDownControl blocks until
            ' the drop-down closes.
            pTLayer = Nothing
            ControlInvoked = True
            editorService.DropDownControl( _
                ctrl)
            If (Not ctrl.SelectedTargetLayer Is Nothing) Then
                pTLayer = ctrl.SelectedTargetLayer.Clone
            End If
        End If

        ctrl.Dispose()
        ctrl = Nothing
        ' An item with an empty layer name is returned as Nothing, so the grid never stores an
        ' empty target layer.
        If pTLayer Is Nothing OrElse pTLayer.LayerName.Length = 0 Then
            Return Nothing
        Else
            Return pTLayer
        End If
    End Function

    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

        ' The drop-down is offered only while an object is being edited; otherwise the base
        ' style applies.
        If Not context Is Nothing AndAlso Not context.Instance Is Nothing Then
            Return UITypeEditorEditStyle.DropDown
        End If
        Return MyBase.GetEditStyle(context)
    End Function
#End Region
End Class

''' <summary>
''' This Target Layer component is only being used at Step level. At the template level, you need to specify the target 
''' layer at either individual template level or at the Composite template level. You cannot set target layer for the 
''' composite template proper. 
''' </summary>
''' <remarks></remarks>
<Serializable(), DefaultProperty("Targetlayer"), _
TypeConverterAttribute(GetType(TargetLayerItemConverter)), _
Editor(GetType(TargetLayerEditor), _
GetType(UITypeEditor)), _
LocalizedDescriptionAttribute("DescAttTargetLayerItem")> _
Partial Public Class TargetLayerItem
    Implements IStepInfoComponentWorkflow, ICloneable, IComparable
#Region "member variable of TargetLayerItem"
    ''' <summary>
    ''' Methods below call Length on these fields, so they must hold strings, never Nothing.
    ''' </summary>
    Private msName As String
    Private msSubtype As String
    Private msDataFrame As String

    Public Sub New()
        msName = ""
        msSubtype = ""
        msDataFrame = ""
    End Sub
    Public Sub New(ByVal sTargetLayer As String)
        msName = sTargetLayer
        msDataFrame = ""
        msSubtype = ""
    End Sub

    Public Sub New(ByVal sTargetLayer As String, ByVal sTargetLayerSubtype As String)
        ' The chained constructor sets the subtype to empty first; it is then overwritten
        ' here.
        Me.New(sTargetLayer)
        msSubtype = sTargetLayerSubtype
    End Sub

    Public Sub New(ByVal pTargetLayer As TargetLayerItem)
        Me.New()
        ' A Nothing source gives an empty item.
        CopyStepInfo(pTargetLayer)
    End Sub

    <Browsable(True), LocalizedDisplayNameAttribute("TargetLayername"), LocalizedDescriptionAttribute("DescAttTargetLayername")> _
    Public ReadOnly Property LayerName() As String
        Get
            Return msName
        End Get
    End Property
    <Browsable(True), LocalizedDisplayNameAttribute("TargetLayerSubType"), LocalizedDescriptionAttribute("DescAttTargetLayerSubtype")> _
    Public ReadOnly Property LayerSubtype() As String
        Get
            Return msSubtype
        End Get
    End Property

    <Browsable(False), LocalizedDescriptionAttribute("DescAttSelectTargetLayer")> _
    Public Property TargetLayer() As String
        Get
            Return msName
        End Get
        Set(ByVal Value As String)
            msName = Value
        End Set
    End Property

    <Browsable(False), LocalizedDescriptionAttribute("DescAttSelectTargetLayerSubtype")> _
    Public Property TargetLayerSubtype() As String
        Get
            Return msSubtype
        End Get
        Set(ByVal Value As String)
            msSubtype = Value
        End Set
    End Property
    <Browsable(False), LocalizedDescriptionAttribute("DescAttTargetLayerDataframe")> _
    Public Property DataFrameName() As String
        Get
            Return msDataFrame
        End Get
        Set(ByVal Value As String)
            msDataFrame = Value
        End Set
    End Property

#End Region
#Region "TargetLayerItem methods"
    Public Sub CopyStepInfo(ByVal pStepInfoSource As IStepInfoComponentWorkflow) Implements IStepInfoComponentWorkflow.CopyStepInfo
        ' Any other IStepInfoComponentWorkflow type makes this cast throw. All fields are
        ' cleared first, so a Nothing source leaves an empty item.
        Dim pSource As TargetLayerItem = CType(pStepInfoSource, TargetLayerItem)
        msName = ""
        msSubtype = ""
        msDataFrame = ""
        If Not pSource Is Nothing Then
            msName = pSource.TargetLayer
            msSubtype = pSource.TargetLayerSubtype
            msDataFrame = pSource.DataFrameName
        End If
    End Sub

    Public Sub PopulateFromWorkflowXmlNode(ByVal pNode As System.Xml.XmlNode) Implements IStepInfoComponentWorkflow.PopulateFromWorkflowXmlNode
        ' Without a name child the item is left unchanged. When one exists, a missing subtype
        ' becomes empty and the data frame is always cleared, since the workflow XML never
        ' carries it.
        If Not pNode.SelectSingleNode("name") Is Nothing Then
            msName = pNode.SelectSingleNode("name").InnerText
            If Not pNode.SelectSingleNode("subtype") Is Nothing Then
                msSubtype = pNode.SelectSingleNode("subtype").InnerText
            Else
                msSubtype = ""
            End If
            msDataFrame = ""
        End If

    End Sub

    Public Sub WriteToWorkflowXMLString(ByVal sBuf As System.Text.StringBuilder, ByVal sIndent As String) Implements IStepInfoComponentWorkflow.WriteToWorkflowXMLString
        ' An empty name writes nothing. Otherwise, for "Parcels" with subtype "Res": a
        ' targetlayer element holding name "Parcels" as CDATA and subtype "Res". The data
        ' frame is not written.
        If msName.Length > 0 Then
            sBuf.Append(sIndent & "<targetlayer>" & vbCrLf)
            sBuf.Append(sIndent & StepInfoGlobal.sTab & "<name><![CDATA[" & msName.Replace("]]>", "]]]]><![CDATA[>") & "]]></name>" & vbCrLf)
            If msSubtype.Length > 0 Then
                sBuf.Append(sIndent & StepInfoGlobal.sTab & "<subtype>" & System.Security.SecurityElement.Escape(msSubtype) & "</subtype>" & vbCrLf)
            End If
            sBuf.Append(sIndent & "</targetlayer>" & vbCrLf)
        End If
    End Sub

    Protected Friend Overridable Sub ConfigFromString(ByVal sValue As String)

        ' Parses the "name,subtype" form made by ToStringInternal. For example, "Parcels,Res"
        ' gives name "Parcels" and subtype "Res". "a,b,c" keeps only "a" and "b", so a layer
        ' name containing a comma does not survive the round trip.
        If (sValue.Length > 0) Then
            If (InStr(sValue, ",") > 0) Then
                Dim strData() As String
                strData = Split(sValue, ",")
                Me.msName = strData(0)
                msSubtype = strData(1)
            Else
                ' Without a comma only the name is set; the existing subtype and data frame
                ' are kept. An empty string changes nothing.
                msName = sValue
            End If

        End If
    End Sub

    Protected Friend Overridable Function ConvertToString() As String

        Return Me.ToStringInternal
    End Function

#Region "ICloneable Members"
    ''' <summary>creates a copy TargetLayerItem object</summary>
    Private Function CloneMe() As Object Implements ICloneable.Clone

        Return New TargetLayerItem(Me)
    End Function
    ''' <summary>creates a copy TargetLayerItem object</summary>
    Public Shadows Function Clone() As TargetLayerItem

        Return CType(CloneMe(), TargetLayerItem)
    End Function
#End Region

#Region "IComparable Members"
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

        ' Compares the lowercased "name,subtype" text, ignoring the data frame, so "Parcels"
        ' and "parcels" compare as 0. obj must be a non-Nothing TargetLayerItem.
        Return ToStringInternal.ToLower.CompareTo(CType(obj, TargetLayerItem).ToStringInternal.ToLower)
    End Function
#End Region
    ''' <summary>Converts to a string</summary>
    Protected Friend Function ToStringInternal() As String
        ' Name "Parcels" with no subtype gives "Parcels"; with subtype "Res" it gives
        ' "Parcels,Res".
        If (Me.msSubtype.Length > 0) Then
            Return Me.msName & "," & Me.msSubtype
        Else
            Return Me.msName
        End If

    End Function
    ''' <summary>Conversion of TargetLayerItem to string</summary>
    Public Overrides Function ToString() As String
        ' The grid takes its text for this type from TargetLayerItemConverter, not from here;
        ' use ToStringInternal for the "name,subtype" text.
        Return " "
    End Function


#End Region
End Class


''' <summary>
''' Converts between TargetLayerItem and its "name,subtype" text in the property grid.
''' </summary>
Class TargetLayerItemConverter
    Inherits ExpandableObjectConverter
#Region "TargetLayerItemConverter methods"
    ''' <summary>
    ''' Determines whether this object can convert from the passed in object
    ''' type
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom( _
        ByVal context As ITypeDescriptorContext, _
        ByVal sourceType As System.Type) As Boolean
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    ''' <summary>
    ''' Converts the passed in value into an instance of a TargetLayerItem.
    ''' </summary>
    Public Overloads Overrides Function ConvertFrom( _
        ByVal context As ITypeDescriptorContext, _
        ByVal culture As System.Globalization.CultureInfo, _
        ByVal value As Object) As Object
        If TypeOf value Is String Then
            Try

                'the layer data is built from the definition of the composite
                Dim pTL As New TargetLayerItem()
                ' An empty string yields an empty item, not Nothing.
                pTL.ConfigFromString(CStr(value))
                Return pTL
            Catch ex As Exception
                ' Any parse failure reaches the grid as an ArgumentException with a localized
                ' message that includes the text entered.
                Throw New ArgumentException( _
                    String.Format(My.Resources.sTargetLayerConvertError, CStr(value)))
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function


    ''' <summary>
    ''' Converts the passed in TargetLayerItem into the destination type.
    ''' </summary>
    Public Overloads Overrides Function ConvertTo( _
        ByVal context As ITypeDescriptorContext, _
        ByVal culture As System.Globalization.CultureInfo, _
        ByVal value As Object, _
        ByVal destinationType As System.Type) As Object
        ' Produces the same "name,subtype" text that ConvertFrom parses back.
        If (destinationType Is GetType(System.String) AndAlso TypeOf value Is TargetLayerItem) Then
            Return (CType(value, TargetLayerItem).ConvertToString)
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

    Public Overloads Overrides Function CanConvertTo( _
        ByVal context As ITypeDescriptorContext, _
        ByVal destinationType As System.Type) As Boolean
        If destinationType Is GetType(TargetLayerItem) Then
            Return True
        End If
        Return MyBase.CanConvertTo(context, destinationType)
    End Function
#End Region
End Class
