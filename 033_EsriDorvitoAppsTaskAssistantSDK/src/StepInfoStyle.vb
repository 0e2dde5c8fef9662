Imports System.ComponentModel
Imports Esri.Dorvito.Windows

''' <summary>
''' Event arguments that carry a StepInfo Style.
''' </summary>
Public Class StepInfoStyleEventArgs
    Inherits EventArgs

    Private mpStepInfoStyle As StepInfoStyle

    Public Sub New(ByVal pStepInfoStyle As StepInfoStyle)
        mpStepInfoStyle = pStepInfoStyle
    End Sub

    Public ReadOnly Property StepInfoStyle() As StepInfoStyle
        Get
            Return mpStepInfoStyle
        End Get
    End Property
End Class

''' <summary>
''' The concrete StepInfoStyle class. 
''' </summary>

<ComponentModel.DefaultProperty("Name"), Serializable(), ComponentModel.TypeConverter(GetType(Windows.DorvitoPropertySorter)), Xml.Serialization.XmlRoot("style")> _
Partial Public Class StepInfoStyle
    Implements ICloneable, IComparable, Runtime.Serialization.IDeserializationCallback

#Region "Class Constructors"

    ''' <summary>
    ''' Every constructor chains here, so Init sets all indices to -1 and the default fonts before
    ''' any name, flag or copied value is applied.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Init()
        Log("Done default ctor. image index values:" & ControlChars.NewLine & "ImageIndex: " & miIndex & ControlChars.NewLine & _
            "OpenImageIndex: " & miOpenIndex & ControlChars.NewLine & _
            "SelectedImageIndex: " & miSelIndex & ControlChars.NewLine)
    End Sub

    Public Sub New(ByVal sName As String)
        Me.New()
        msName = sName
    End Sub

    ''' <summary>
    ''' The flag is stored as given, bypassing the StyleManager.IsReservedStyleName lookup that the
    ''' Name setter performs.
    ''' </summary>
    Public Sub New(ByVal sName As String, ByVal bIsReserved As Boolean)
        Me.New()
        msName = sName
        mbIsReserved = bIsReserved
    End Sub

    ''' <summary>
    ''' Init runs first, then CopyStyleInfo overwrites every field it copies. IsDirty is not copied,
    ''' so the new instance starts not dirty.
    ''' </summary>
    Public Sub New(ByVal pStepInfoStyle As StepInfoStyle)
        Me.New()
        CopyStyleInfo(pStepInfoStyle, True)
    End Sub

#End Region

#Region "Class variables"



    Protected msName As String

    Protected mimgImage As Image
    Protected mimgSelImage As Image
    Protected mimgOpenImage As Image

    Protected mFontColor As Color
    Protected mFontBold As Boolean
    Protected mFontItalics As Boolean
    Protected mFontUnderline As Boolean

    ' run-time

    <NonSerialized()> Protected msFileName As String
    ''' <summary>
    ''' These run-time fields are left out of binary serialization and come back as 0, False or
    ''' Nothing. OnDeserialization restores only the image indices.
    ''' </summary>
    <NonSerialized()> Protected mbIsReserved As Boolean
    ''' <summary>
    ''' -1 marks an index with no resource entry yet. Init, the three image setters and
    ''' OnDeserialization all reset to -1.
    ''' </summary>
    <NonSerialized()> Protected miIndex As Integer 'An index (Within resource manager) identifying the default image for this style
    <NonSerialized()> Protected miSelIndex As Integer 'An index (Within resource manager) identifying the selected image for this style
    <NonSerialized()> Protected miOpenIndex As Integer 'An index (Within resource manager) identifying the open image for this style
    <NonSerialized()> Protected miExecutedIndex As Integer 'An index (Within resource manager) identifying the default executed image for this style
    <NonSerialized()> Protected miExecutedSelIndex As Integer 'An index (Within resource manager) identifying the selected and executed image for this style
    <NonSerialized()> Protected miExecutedOpenIndex As Integer 'An index (Within resource manager) identifying the open and executed image for this style
    <NonSerialized()> Protected miInvalidEvaluatedIndex As Integer 'An index (Within resource manager) identifying the default Invalid Evaluated image for this style
    <NonSerialized()> Protected miInvalidEvaluatedSelIndex As Integer 'An index (Within resource manager) identifying the Invalid Evaluated and selected image for this style
    <NonSerialized()> Protected miInvalidEvaluatedOpenIndex As Integer 'An index (Within resource manager) identifying the open invalid and executed image for this style
    <NonSerialized()> Private mbIsDirty As Boolean

#End Region

#Region "Class properties"

    ''' <summary>
    ''' The style name.
    ''' </summary>
    <LocalizedCategory("Design"), _
    Browsable(True), _
    ComponentModel.DefaultValue(""), _
    LocalizedDisplayName("StyleName"), _
    LocalizedDescription("DescAttStyleName"), _
    RefreshProperties(ComponentModel.RefreshProperties.All), _
    Xml.Serialization.XmlElement("name")> _
    Public Property Name() As String
        Get
            Return msName
        End Get
        Set(ByVal Value As String)
            ' Renaming recomputes the reserved flag, so a style can gain or lose reserved status
            ' through its name alone. The grid's read-only state is not updated here; that needs
            ' UpdatePropertyGridAttributes.
            mbIsDirty = True
            msName = Value
            mbIsReserved = StyleManager.IsReservedStyleName(msName)
        End Set
    End Property

    ''' <summary>
    ''' The full path of the file from which this style was loaded.
    ''' </summary>
    <LocalizedCategory("Storage"), _
    Browsable(True), _
    ComponentModel.DefaultValue(""), _
    LocalizedDisplayName("StyleFileName"), _
    ParenthesizePropertyName(True), _
    LocalizedDescription("DescAttStyleFile"), _
    Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property FileName() As String
        Get
            Return msFileName
        End Get
    End Property

    ''' <summary>
    ''' Has this style been modified?
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(False), _
    LocalizedDisplayName("StyleIsDirty"), _
    LocalizedDescription("DescAttStyleDirty"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property IsDirty() As Boolean
        Get
            Return mbIsDirty
        End Get
        Set(ByVal Value As Boolean)
            mbIsDirty = Value
        End Set
    End Property

    ''' <summary>
    ''' An index (Within resource manager) identifying the default image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleImageIndex"), _
    LocalizedDescription("DescAttStyleImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property ImageIndex() As Integer
        Get
            Return miIndex
        End Get
        Set(ByVal Value As Integer)
            miIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' An index (Within resource manager) identifying the selected image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleSelectedImageIndex"), _
    LocalizedDescription("DescAttStyleSelectedImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property SelectedImageIndex() As Integer
        Get
            Return miSelIndex
        End Get
        Set(ByVal Value As Integer)
            miSelIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' An index (Within resource manager) identifying the parent image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleOpenImageIndex"), _
    LocalizedDescription("DescAttStyleParentImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property OpenImageIndex() As Integer
        Get
            Return miOpenIndex
        End Get
        Set(ByVal Value As Integer)
            miOpenIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' An index (Within resource manager) identifying the default executed image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleImageIndex"), _
    LocalizedDescription("DescAttStyleImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property ExecutedImageIndex() As Integer
        Get
            Return miExecutedIndex
        End Get
        Set(ByVal Value As Integer)
            miExecutedIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' An index (Within resource manager) identifying the executed selected image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleSelectedImageIndex"), _
    LocalizedDescription("DescAttStyleSelectedImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property ExecutedSelectedImageIndex() As Integer
        Get
            Return miExecutedSelIndex
        End Get
        Set(ByVal Value As Integer)
            miExecutedSelIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' An index (Within resource manager) identifying the executed parent image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleOpenImageIndex"), _
    LocalizedDescription("DescAttStyleParentImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property ExecutedOpenImageIndex() As Integer
        Get
            Return miExecutedOpenIndex
        End Get
        Set(ByVal Value As Integer)
            miExecutedOpenIndex = Value
        End Set
    End Property


    ''' <summary>
    ''' An index (Within resource manager) identifying the default InvalidEvaluated image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleImageIndex"), _
    LocalizedDescription("DescAttStyleImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property InvalidEvaluatedImageIndex() As Integer
        Get
            Return miInvalidEvaluatedIndex
        End Get
        Set(ByVal Value As Integer)
            miInvalidEvaluatedIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' An index (Within resource manager) identifying the InvalidEvaluated selected image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleSelectedImageIndex"), _
    LocalizedDescription("DescAttStyleSelectedImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property InvalidEvaluatedSelectedImageIndex() As Integer
        Get
            Return miInvalidEvaluatedSelIndex
        End Get
        Set(ByVal Value As Integer)
            miInvalidEvaluatedSelIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' An index (Within resource manager) identifying the InvalidEvaluated parent image for this style.
    ''' </summary>
    <Category("Internal"), _
    Browsable(False), _
    ComponentModel.DefaultValue(0), _
    LocalizedDisplayName("StyleOpenImageIndex"), _
    LocalizedDescription("DescAttStyleParentImageIndex"), _
    Xml.Serialization.XmlIgnore()> _
    Public Property InvalidEvaluatedOpenImageIndex() As Integer
        Get
            Return miInvalidEvaluatedOpenIndex
        End Get
        Set(ByVal Value As Integer)
            miInvalidEvaluatedOpenIndex = Value
        End Set
    End Property


    ''' <summary>
    ''' Is this style part of a collection of reserved styles. A reserved style cannot be deleted
    ''' or renamed by this StyleManager.
    ''' </summary>
    <LocalizedCategory("Behavior"), _
    Browsable(True), _
    ComponentModel.ParenthesizePropertyName(True), _
    LocalizedDisplayName("StyleReserved"), _
    LocalizedDescription("DescAttStyleReserved"), _
    Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property Reserved() As Boolean
        Get
            Return mbIsReserved
        End Get
    End Property

    ''' <summary>
    ''' An image displayed
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    DefaultValue(GetType(Image), "None"), _
    LocalizedDisplayName("StyleDefaultImage"), _
    LocalizedDescription("DescAttStyleImage"), _
    Xml.Serialization.XmlElement("image"), _
    PropertyOrder(0), _
    ComponentModel.Editor(GetType(Drawing.Design.ImageEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property DefaultImage() As Image
        Get
            Return mimgImage
        End Get
        Set(ByVal Value As Image)
            mbIsDirty = True
            mimgImage = Value
            ' Each picture feeds three resource entries (plain, executed, invalid-evaluated).
            ' Replacing it drops all three indices to -1 so none of them keeps pointing at the old
            ' picture's entries.
            miIndex = -1
            miExecutedIndex = -1
            miInvalidEvaluatedIndex = -1
        End Set
    End Property

    ''' <summary>
    ''' An image displayed
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    DefaultValue(GetType(Image), "None"), _
    LocalizedDisplayName("StyleSelectedImage"), _
    LocalizedDescription("DescAttStyleSelectedImage"), _
    Xml.Serialization.XmlElement("selectedimage"), _
    PropertyOrder(2), _
    ComponentModel.Editor(GetType(Drawing.Design.ImageEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property SelectedImage() As Image
        Get
            Return mimgSelImage
        End Get
        Set(ByVal Value As Image)
            mbIsDirty = True
            mimgSelImage = Value
            ' Same rule as DefaultImage: the selected picture's three indices are invalidated
            ' together.
            miSelIndex = -1
            miExecutedSelIndex = -1
            miInvalidEvaluatedSelIndex = -1
        End Set
    End Property

    ''' <summary>
    ''' An image displayed
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    DefaultValue(GetType(Image), "None"), _
    LocalizedDisplayName("StyleOpenImage"), _
    LocalizedDescription("DescAttStyleParentImage"), _
    Xml.Serialization.XmlElement("openimage"), _
    PropertyOrder(1), _
    ComponentModel.Editor(GetType(Drawing.Design.ImageEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property OpenImage() As Image
        Get
            Return mimgOpenImage
        End Get
        Set(ByVal Value As Image)
            mbIsDirty = True
            mimgOpenImage = Value
            ' Same rule as DefaultImage: the open picture's three indices are invalidated
            ' together.
            miOpenIndex = -1
            miExecutedOpenIndex = -1
            miInvalidEvaluatedOpenIndex = -1
        End Set
    End Property

    ''' <summary>
    ''' The color of the font used to display this node.
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    DefaultValue(GetType(Color), "clWindow"), _
    LocalizedDisplayName("StyleTextColor"), _
    LocalizedDescription("DescAttStyleTextColor"), _
    Xml.Serialization.XmlElement("fontcolor"), _
    PropertyOrder(3), _
    ComponentModel.Editor(GetType(Drawing.Design.ColorEditor), GetType(Drawing.Design.UITypeEditor))> _
    Public Property FontColor() As Color
        Get
            Return Me.mFontColor
        End Get
        Set(ByVal value As Color)
            mbIsDirty = True
            Me.mFontColor = value
        End Set
    End Property

    ''' <summary>
    ''' Whether node Text should be shown as bold or not.
    ''' </summary>
    <LocalizedCategory("Appearance"), _
     LocalizedDisplayName("StyleTextBold"), _
     LocalizedDescription("DescAttStyleTextBold"), _
     Xml.Serialization.XmlElement("fontbold"), _
     PropertyOrder(4)> _
    Public Property FontBold() As Boolean
        Get
            Return mFontBold
        End Get
        Set(ByVal Value As Boolean)
            mbIsDirty = True
            mFontBold = Value
        End Set
    End Property

    ''' <summary>
    ''' Whether node Text should be shown as italics or not.
    ''' </summary>
    <LocalizedCategory("Appearance"), _
     LocalizedDisplayName("StyleTextItalics"), _
     LocalizedDescription("DescAttStyleTextItalics"), _
     Xml.Serialization.XmlElement("fontitalics"), _
     PropertyOrder(5)> _
    Public Property FontItalics() As Boolean
        Get
            Return mFontItalics
        End Get
        Set(ByVal Value As Boolean)
            mbIsDirty = True
            mFontItalics = Value
        End Set
    End Property

    ''' <summary>
    ''' Whether node Text should be shown with underline
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    LocalizedDisplayName("StyleTextUnderlined"), _
    LocalizedDescription("DescAttStyleTextUnderline"), _
    Xml.Serialization.XmlElement("fontunderline"), _
    PropertyOrder(5), ComponentModel.Browsable(False)> _
    Public Property FontUnderline() As Boolean
        Get
            Return mFontUnderline
        End Get
        Set(ByVal Value As Boolean)
            mbIsDirty = True
            mFontUnderline = Value
        End Set
    End Property


    ''' <summary>
    ''' The font style (regular, bold, italics) to display this node in.
    ''' </summary>
    <LocalizedCategory("Appearance"), _
    LocalizedDisplayName("StyleFont"), _
    LocalizedDescription("DescAttStyleFont"), _
    ComponentModel.Browsable(False), _
    Xml.Serialization.XmlIgnore()> _
    Public ReadOnly Property FontStyle() As Drawing.FontStyle
        Get
            ' Flags are OR-ed onto Regular (0). For example, bold plus italic gives Bold Or
            ' Italic, value 3, and underline adds 4 even though FontUnderline is hidden from the
            ' grid.
            Dim eFontStyle As Drawing.FontStyle = Drawing.FontStyle.Regular
            If Me.mFontBold Then eFontStyle = eFontStyle Or Drawing.FontStyle.Bold
            If Me.mFontItalics Then eFontStyle = eFontStyle Or Drawing.FontStyle.Italic
            If Me.mFontUnderline Then eFontStyle = eFontStyle Or Drawing.FontStyle.Underline
            Return eFontStyle
        End Get
    End Property
    ''' <summary>
    ''' Updates the <c>ReadOnlyAttribute</c> on the properties
    ''' depending on whether the current style is reserved.
    ''' </summary>
    Public Sub UpdatePropertyGridAttributes()
        ' Descriptors are fetched for the type, not this instance, so the read-only state applies
        ' to every style of this type until the next call. ReadOnlyAttribute has no public setter,
        ' which is why its private isReadOnly field is written by reflection.
        Dim Properties As ComponentModel.PropertyDescriptorCollection = ComponentModel.TypeDescriptor.GetProperties(Me.GetType)
        For Each pProperty As ComponentModel.PropertyDescriptor In Properties
            ' look for properties marked as browsable
            If pProperty.Attributes.Contains(New ComponentModel.BrowsableAttribute(True)) Then
                Dim ReadOnlyAtt As ComponentModel.ReadOnlyAttribute = DirectCast(pProperty.Attributes(GetType(ComponentModel.ReadOnlyAttribute)), ComponentModel.ReadOnlyAttribute)
                Dim BasePropField As System.Reflection.FieldInfo = ReadOnlyAtt.GetType().GetField("isReadOnly", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                ' Mono keeps the value in the compiler's backing field of IsReadOnly.
                If BasePropField Is Nothing Then BasePropField = ReadOnlyAtt.GetType().GetField("<IsReadOnly>k__BackingField", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
                BasePropField.SetValue(ReadOnlyAtt, Me.mbIsReserved)
            End If
        Next
        ' This is the magic line that updates the look of the grid to show the changes
        ComponentModel.TypeDescriptor.Refresh(Me.GetType)
    End Sub

#End Region

#Region "Class methods"

    ''' <summary>
    ''' The file name from which this style was retrieved.
    ''' This is the same as the registration file name.
    ''' </summary>
    Public Sub SetFileName(ByVal sFileName As String)
        msFileName = sFileName
    End Sub

    ''' <summary>
    ''' Set whether this style is part of a collection of reserved styles.
    ''' </summary>
    Public Sub SetStyleAsReserved()
        mbIsReserved = True
    End Sub

    ''' <summary>
    ''' Set whether this style is not part of a collection of reserved styles.
    ''' </summary>
    Public Sub SetStyleAsUnReserved()
        mbIsReserved = False
    End Sub

    ''' <summary>
    ''' Set font attributes to default status
    ''' </summary>
    Public Sub SetDefaultFonts()
        ' WindowText is a system colour, so the default follows the Windows theme rather than a
        ' fixed RGB value.
        mFontColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.WindowText)
        mFontBold = False
        mFontItalics = False
        mFontUnderline = False
    End Sub

    ''' <summary>
    ''' Transfers Style properties and Image References to the current instance.
    ''' </summary>
    ''' <param name="pStepInfoStyle">The reference to copy from.</param>
    ''' <param name="bCopyFile">Whether to copy the reference FileName or not.</param>
    Public Sub CopyStyleInfo(ByVal pStepInfoStyle As StepInfoStyle, ByVal bCopyFile As Boolean)
        ' Name and Reserved go straight to the fields, skipping the Name setter's reserved-name
        ' lookup and its dirty mark.
        msName = pStepInfoStyle.Name
        mbIsReserved = pStepInfoStyle.Reserved
        If bCopyFile Then msFileName = pStepInfoStyle.FileName

        ' Images are cloned so the two styles never share an Image object, and disposing one
        ' leaves the other's images usable.
        If pStepInfoStyle.DefaultImage IsNot Nothing Then
            mimgImage = DirectCast(pStepInfoStyle.DefaultImage.Clone(), Image)
        Else : mimgImage = Nothing
        End If
        If pStepInfoStyle.SelectedImage IsNot Nothing Then
            mimgSelImage = DirectCast(pStepInfoStyle.SelectedImage.Clone(), Image)
        Else : mimgSelImage = Nothing
        End If
        If pStepInfoStyle.OpenImage IsNot Nothing Then
            mimgOpenImage = DirectCast(pStepInfoStyle.OpenImage.Clone(), Image)
        Else : mimgOpenImage = Nothing
        End If
        ' Indices are copied as-is, so the copy points at the same resource entries as the source
        ' until one of its image setters resets them.
        miIndex = pStepInfoStyle.miIndex
        miSelIndex = pStepInfoStyle.miSelIndex
        miOpenIndex = pStepInfoStyle.miOpenIndex

        miExecutedIndex = pStepInfoStyle.miExecutedIndex
        miExecutedOpenIndex = pStepInfoStyle.miExecutedOpenIndex
        miExecutedSelIndex = pStepInfoStyle.miExecutedSelIndex
        miInvalidEvaluatedIndex = pStepInfoStyle.InvalidEvaluatedImageIndex
        miInvalidEvaluatedOpenIndex = pStepInfoStyle.InvalidEvaluatedOpenImageIndex
        miInvalidEvaluatedSelIndex = pStepInfoStyle.InvalidEvaluatedSelectedImageIndex

        mFontColor = pStepInfoStyle.FontColor
        mFontBold = pStepInfoStyle.FontBold
        mFontItalics = pStepInfoStyle.FontItalics
        mFontUnderline = pStepInfoStyle.FontUnderline
    End Sub


    ''' <summary>
    ''' Sets the concrete style info members to their init values.
    ''' </summary>
    Private Sub Init()
        Log("StyleStepInfo, Init called")
        msName = ""
        mbIsReserved = False
        mbIsDirty = False
        msFileName = ""

        mimgImage = Nothing
        mimgSelImage = Nothing
        mimgOpenImage = Nothing

        miIndex = -1
        miSelIndex = -1
        miOpenIndex = -1

        miExecutedIndex = -1
        miExecutedSelIndex = -1
        miExecutedOpenIndex = -1

        miInvalidEvaluatedIndex = -1
        miInvalidEvaluatedSelIndex = -1
        miInvalidEvaluatedOpenIndex = -1
        SetDefaultFonts()
    End Sub

    Public Shadows Function Clone() As StepInfoStyle
        Return DirectCast(Me.CloneMe(), StepInfoStyle)
    End Function

    ''' <summary>
    ''' The ICloneable route goes through the copy constructor, so images are duplicated by
    ''' CopyStyleInfo.
    ''' </summary>
    Private Function CloneMe() As Object Implements ICloneable.Clone
        Return New StepInfoStyle(Me)
    End Function

    ''' <summary>
    ''' Ordering ignores case and surrounding spaces, so " Task" and "task" compare as 0. The
    ''' argument may be a name String or a StepInfoStyle. Any other type, or Nothing, throws from
    ''' the cast or the Name access.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If TypeOf (obj) Is String Then
            Return msName.Trim.ToLower.CompareTo(CStr(obj).Trim.ToLower)
        Else
            Return msName.Trim.ToLower.CompareTo(CType(obj, StepInfoStyle).Name.Trim.ToLower)
        End If
    End Function

    ''' <summary>
    ''' Implements <c>IDeserializationCallback</c> to reset the image index after being read
    ''' </summary>
    ''' <param name="sender">The <c>Object</c> that triggered the deserialization process</param>
    Public Sub OnDeserialization(ByVal sender As Object) Implements Runtime.Serialization.IDeserializationCallback.OnDeserialization
        ' Without this the NonSerialized indices would come back as 0, which looks like a real
        ' entry. -1 restores the unassigned marker that Init uses.
        miIndex = -1
        miSelIndex = -1
        miOpenIndex = -1
        miExecutedIndex = -1
        miExecutedSelIndex = -1
        miExecutedOpenIndex = -1
        miInvalidEvaluatedIndex = -1
        miInvalidEvaluatedSelIndex = -1
        miInvalidEvaluatedOpenIndex = -1
    End Sub

    ''' <summary>
    ''' Only name, bold, italics, colour and the three images are compared; FileName, Reserved,
    ''' IsDirty and the indices play no part. Names match case-insensitively but, unlike CompareTo,
    ''' without trimming. A Nothing argument throws.
    ''' </summary>
    Public Function IsIdentical(ByVal ipStyle As StepInfoStyle) As Boolean
        If ipStyle.Name.ToLower.CompareTo(Me.Name.ToLower) <> 0 Then Return False
        If ipStyle.FontBold <> Me.FontBold Then Return False
        If ipStyle.FontItalics <> Me.FontItalics Then Return False
        ' Color equality also compares name and known-colour state, so Color.Red and
        ' Color.FromArgb(255, 255, 0, 0) count as different.
        If ipStyle.FontColor <> Me.FontColor Then Return False
        ' An image present on one side only counts as a difference before ImagesIdentical is
        ' consulted.
        If ipStyle.SelectedImage Is Nothing And Me.SelectedImage IsNot Nothing Then Return False
        If ipStyle.SelectedImage IsNot Nothing And Me.SelectedImage Is Nothing Then Return False
        If ipStyle.OpenImage Is Nothing And Me.OpenImage IsNot Nothing Then Return False
        If ipStyle.OpenImage IsNot Nothing And Me.OpenImage Is Nothing Then Return False
        If Not Common.ImageHelper.ImagesIdentical(ipStyle.DefaultImage, Me.DefaultImage) Then Return False
        If Not Common.ImageHelper.ImagesIdentical(ipStyle.SelectedImage, Me.SelectedImage) Then Return False
        If Not Common.ImageHelper.ImagesIdentical(ipStyle.OpenImage, Me.OpenImage) Then Return False
        Return True
    End Function

    Public Overrides Function ToString() As String
        Return msName
    End Function
    Private Sub Log(ByVal sMsg As String)
        Common.Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub
#End Region


End Class


''' <summary>
''' Implements <c>TypeConverter</c> for use within a given application domain.
''' Will request all styles from the step configuration.
''' </summary>
Public Class StepInfoStyleItemConverter
    Inherits StringConverter
    Private arrValues As ArrayList

    Public Sub New()
        MyBase.New()
        GetStyleArrayList()
    End Sub

    ' This converter method tells the property grid that the property
    ' GetStandardValues is overridden.
    Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' The list is rebuilt from StepConfiguration on every call, so styles added or renamed
        ' after the converter was created still appear.
        Dim arrList As New ArrayList(StepConfiguration.Instance.StepInfoStyles)
        Return New TypeConverter.StandardValuesCollection(arrList)
    End Function

    Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    'Indicates that the values are exclusive and no other values are permitted.
    Overloads Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' With exclusive values the grid shows the styles as a fixed drop-down list without free
        ' text entry.
        Return True
    End Function

    Private Sub GetStyleArrayList()
        If Not arrValues Is Nothing Then arrValues = Nothing
        arrValues = New ArrayList(StepConfiguration.Instance.StepInfoStyles)
    End Sub


End Class

''' <summary>
''' Implements <c>UITypeEditor</c> for use within a given application domain.
''' Calls the <c>StepInfoStyleItemEditorDlg</c> dialog to be displayed when editing is selected
''' </summary>
Public Class StepInfoStyleItemEditor
    Inherits Drawing.Design.UITypeEditor

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' When implemented builds a user interface object and returns the edited object.
    ''' </summary>
    ''' <param name="context">The <see cref="T:System.ComponentModel.ITypeDescriptorContext"></see> that contains the information about the context of the edit object.</param>
    ''' <param name="provider">The <see cref="T:System.IServiceProvider"></see> to use to get additional information about the edit environment.</param>
    ''' <param name="value">The object to edit.</param>
    ''' <returns>The edited value. If the value was changed, the <see cref="M:System.Drawing.Design.UITypeEditor.EditValue(System.ComponentModel.ITypeDescriptorContext,System.IServiceProvider,System.Object)"></see> method returns the new value; otherwise, it returns the same value provided in the <paramref name="value"></paramref> parameter.</returns>
    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
        Dim StyleNodeSelector As StepNodeStyleInfo = Nothing
        ' value must be a StepNodeStyleInfo or Nothing; any other type makes DirectCast throw.
        StyleNodeSelector = DirectCast(value, StepNodeStyleInfo)

        Dim retVal As Object = value
        'Get the current style before the dialog box opens
        StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()

        ' Uses the IWindowsFormsEditorService to display a 
        ' modal dialog from the Properties window.
        Dim frmEditor As New StepInfoStyleItemEditorDlg
        frmEditor.LoadStyles()

        ' LoadCurrentStyle is skipped unless both the selector and its Style exist.
        If Not StyleNodeSelector Is Nothing AndAlso Not StyleNodeSelector.Style Is Nothing Then
            frmEditor.LoadCurrentStyle(StyleNodeSelector)
        End If
        ' Use the edSvc to show the UI editor.

        Dim edSvc As System.Windows.Forms.Design.IWindowsFormsEditorService = _
             DirectCast(provider.GetService( _
                GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), _
                System.Windows.Forms.Design.IWindowsFormsEditorService)
        ' Without the editor service the dialog is never shown and the original value is returned.
        If Not edSvc Is Nothing Then
            ' Only Cancel rejects. Any other dialog result takes the dialog's
            ' CurrentStepInfoStyle.
            If edSvc.ShowDialog(frmEditor) <> DialogResult.Cancel Then
                retVal = frmEditor.CurrentStepInfoStyle
            End If
            ' Indices are refreshed whether or not the user confirmed, but only when the dialog
            ' was actually shown.
            StepConfiguration.Instance.StyleManager.UpdateAllStyleImageIndeces()
        End If
        ' Session lists are reset both before opening and after closing, so neither the dialog nor
        ' the grid works from the other's session state.
        StepConfiguration.Instance.StyleManager.ResetSessionStyleLists()
        frmEditor.Dispose()
        frmEditor = Nothing
        ' Return the value of the UI editor
        Return retVal
    End Function

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
        ' Modal editing is offered only when the grid supplies an instance. Otherwise the base
        ' returns None and no editor button appears.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return System.Drawing.Design.UITypeEditorEditStyle.Modal
        End If
        Return MyBase.GetEditStyle(context)
    End Function

End Class
