' Wraps ArcGIS layers so callers can test their kind, compare them by name, and read their edit
' templates and subtypes. BaseLayer holds one ILayer and answers type questions by trying
' interface casts, where a failed cast means "no". It also builds its edit template list once, on
' first read. FeatureLayerHelper adds access to the feature class and a name-to-subtype table,
' built once, which the subtype lookups search. The two map finders build a layer collection from
' an IMap in their constructors and pass every search to it. Shared UID objects carry interface
' GUIDs; the shared constructor sets them, and the properties reset any that are found empty.
Option Explicit On

Imports ESRI.ArcGIS
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase
Imports Esri.Dorvito.Common

Public Class BaseLayer
    Implements IComparable

    ''' <summary>
    ''' Set only by the constructor, which rejects Nothing, so every member may dereference it
    ''' without a check.
    ''' </summary>
    Protected mipLayer As ILayer

    ''' <summary>
    ''' Interface identifiers given to the shared UID objects below; the UID properties fall back to
    ''' these when a Value is empty.
    ''' </summary>
    Public Shared ReadOnly ILAYER_GUID As String = "{34C20002-4D3C-11D0-92D8-00805F7C28B0}"
    Public Shared ReadOnly IFEATURELAYER_GUID As String = "{40A9E885-5533-11D0-98BE-00805F7CED21}"
    Public Shared ReadOnly IGEOFEATURELAYER_GUID As String = "{E156D7E5-22AF-11D3-9F99-00C04F6BC78E}"

    ''' <summary>
    ''' Created once for the whole process; the UID properties hand out these same instances, so a
    ''' change a caller makes to Value is seen by every later caller.
    ''' </summary>
    Private Shared mpLayerUID As UID = New UIDClass()
    Private Shared mpFeatureUID As UID = New UIDClass()
    Private Shared mpGeoFeatureUID As UID = New UIDClass()

    ''' <summary>
    ''' Runs before any shared member is first used, so the UIDs already hold their GUIDs when first
    ''' read.
    ''' </summary>
    Shared Sub New()
        mpLayerUID.Value = ILAYER_GUID
        mpFeatureUID.Value = IFEATURELAYER_GUID
        mpGeoFeatureUID.Value = IGEOFEATURELAYER_GUID
    End Sub

    Public Sub New(ByVal ipLayer As ILayer)
        MyBase.New()
        If ipLayer Is Nothing Then
            Throw New ArgumentNullException("The ILayer parameter cannot be null.")
        End If
        mipLayer = ipLayer
    End Sub

    Public ReadOnly Property Layer() As ILayer
        Get
            Return mipLayer
        End Get
    End Property

    Public ReadOnly Property NormalizedName() As String
        Get
            Return NormalizeName(mipLayer.Name)
        End Get
    End Property

    ''' <summary>
    ''' A cast of a COM object to an interface it lacks throws InvalidCastException; the catch turns
    ''' that into False.
    ''' </summary>
    Public ReadOnly Property IsCompositeLayer() As Boolean
        Get
            Dim ipCLayer As ICompositeLayer = Nothing
            Try
                ipCLayer = CType(mipLayer, ICompositeLayer)
            Catch exp As Exception
                ipCLayer = Nothing
            End Try
            Return Not (ipCLayer Is Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Only attempts the IGroupLayer cast after the composite check succeeds, so non-composite
    ''' layers return False without a second exception.
    ''' </summary>
    Public ReadOnly Property IsGroupLayer() As Boolean
        Get
            Dim ipGLayer As IGroupLayer = Nothing
            If (Me.IsCompositeLayer) Then
                Try
                    ipGLayer = CType(mipLayer, IGroupLayer)
                Catch exp As Exception
                    ipGLayer = Nothing
                End Try
            End If
            Return Not (ipGLayer Is Nothing)
        End Get
    End Property

    Public ReadOnly Property IsFeatureLayer() As Boolean
        Get
            Dim ipFeatLayer As IFeatureLayer
            Try
                ipFeatLayer = CType(mipLayer, IFeatureLayer)
            Catch exp As Exception
                ipFeatLayer = Nothing
            End Try
            Return Not (ipFeatLayer Is Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Writing this property changes the layer itself and, for group layers, each direct child.
    ''' </summary>
    Public Property Visible() As Boolean
        Get
            Return mipLayer.Visible
        End Get
        Set(ByVal bVisible As Boolean)
            mipLayer.Visible = bVisible
            ' also set the visibility of the sublayers in case this layer is a group layer.
            ' for normal layers, the IsGroupLayer method should return false.
            If (Me.IsGroupLayer) Then
                Dim ipLayerColl As ICompositeLayer = CType(mipLayer, ICompositeLayer)
                Dim iLayer As Integer
                ' Visits only the group's direct children; the children of a nested group are not
                ' reached by this loop.
                For iLayer = 0 To ipLayerColl.Count - 1
                    ipLayerColl.Layer(iLayer).Visible = bVisible
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both sides are normalized and lower-cased, so names that differ only in case after
    ''' normalizing compare as 0. Any argument that is neither BaseLayer nor String is cast to
    ''' ILayer, which throws for other types and fails on Nothing when .Name is read.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim iRetVal As Integer
        If TypeOf obj Is BaseLayer Then
            iRetVal = Me.NormalizedName.ToLower.CompareTo(CType(obj, BaseLayer).NormalizedName.ToLower)
        ElseIf TypeOf obj Is String Then
            iRetVal = Me.NormalizedName.ToLower.CompareTo(NormalizeName(CStr(obj)).ToLower)
        Else
            iRetVal = Me.NormalizedName.ToLower.CompareTo(NormalizeName(CType(obj, ILayer).Name).ToLower)
        End If
        Return iRetVal
    End Function

    Public Overrides Function ToString() As String
        Return mipLayer.Name
    End Function

    ''' <summary>
    ''' Overridable, so subclasses can send messages somewhere other than the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        Logging.NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

    Public Shared Function NormalizeName(ByVal sName As String) As String
        Return ArcGISCommon.NormalizeName(sName)
    End Function

    Public Shared ReadOnly Property LayerUID() As UID
        Get
            ' Restores the GUID if Value is Nothing or an empty string. Or evaluates both sides,
            ' and the CStr checks cover both cases.
            If mpLayerUID.Value Is Nothing Or (CStr(mpLayerUID.Value) Is Nothing OrElse CStr(mpLayerUID.Value).Length = 0) Then
                mpLayerUID.Value = ILAYER_GUID
            End If
            Return mpLayerUID
        End Get
    End Property

    Public Shared ReadOnly Property FeatureLayerUID() As UID
        Get
            If mpFeatureUID.Value Is Nothing Or (CStr(mpFeatureUID.Value) Is Nothing OrElse CStr(mpFeatureUID.Value).Length = 0) Then
                mpFeatureUID.Value = IFEATURELAYER_GUID
            End If
            Return mpFeatureUID
        End Get
    End Property

    Public Shared ReadOnly Property GeoFeatureLayerUID() As UID
        Get
            If CStr(mpGeoFeatureUID.Value) Is Nothing Or (CStr(mpGeoFeatureUID.Value) Is Nothing OrElse CStr(mpGeoFeatureUID.Value).Length = 0) Then
                mpGeoFeatureUID.Value = IGEOFEATURELAYER_GUID
            End If
            Return mpGeoFeatureUID
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until EditTemplates is first read; after that the property returns this list
    ''' without rebuilding it.
    ''' </summary>
    Protected mhtEditTemplates As ArrayList = Nothing

    ''' <summary>
    ''' Collects the templates of every extension that implements IEditTemplateManager, in extension
    ''' order and then template order. If an exception stops the loop, the templates added so far
    ''' remain, and the list is not rebuilt on later reads because it is no longer Nothing.
    ''' </summary>
    Public ReadOnly Property EditTemplates() As IList
        Get
            If mhtEditTemplates Is Nothing Then
                mhtEditTemplates = New ArrayList()
                Dim iExt As ILayerExtensions
                Try
                    ' Throws when the layer lacks ILayerExtensions; the catch logs it and the
                    ' property returns an empty list.
                    iExt = CType(mipLayer, ILayerExtensions)
                    Dim iExtension As Integer
                    For iExtension = 0 To iExt.ExtensionCount - 1
                        Dim o As Object = iExt.Extension(iExtension)
                        If TypeOf o Is IEditTemplateManager Then
                            Dim iTemplateMngr As IEditTemplateManager = CType(o, IEditTemplateManager)
                            Dim i As Integer
                            For i = 0 To iTemplateMngr.Count - 1
                                mhtEditTemplates.Add(iTemplateMngr.EditTemplate(i))
                            Next
                        End If
                    Next iExtension
                Catch ex As Exception
                    LogException("Layer EditTemplates, exception:", ex)
                End Try
            End If
            Return mhtEditTemplates
        End Get
    End Property

End Class

''' <summary>
''' Pairs a subtype name with its numeric code; the hash code comes from the name only.
''' </summary>
Public Class LayerSubtype
    Implements IComparable

    Public SubtypeName As String
    Public SubtypeCode As Integer
    Public Sub New(ByVal sName As String, ByVal iCode As Integer)
        SubtypeName = sName
        SubtypeCode = iCode
    End Sub
    Public Overrides Function ToString() As String
        Return SubtypeName
    End Function
    Public Overrides Function GetHashCode() As Integer
        Return SubtypeName.GetHashCode()
    End Function
    ''' <summary>
    ''' Integers compare by code difference, so code 5 against 3 gives 2. Strings and other
    ''' LayerSubtypes compare by trimmed, lower-cased name, so " Main " against "main" gives 0. Any
    ''' other type throws ArgumentException.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim iRetValue As Integer
        If TypeOf obj Is Integer Then
            iRetValue = SubtypeCode - CInt(obj)
        ElseIf TypeOf obj Is String Then
            iRetValue = SubtypeName.Trim.ToLower.CompareTo(CStr(obj).Trim.ToLower)
        ElseIf TypeOf obj Is LayerSubtype Then
            iRetValue = SubtypeName.Trim.ToLower.CompareTo(CType(obj, LayerSubtype).SubtypeName.Trim.ToLower)
        Else
            Throw New ArgumentException("Invalid argument. Unsupported type for CompareTo")
        End If
        Return iRetValue
    End Function
End Class

Public Class FeatureLayerHelper
    Inherits BaseLayer

    ''' <summary>
    ''' Same object as the base mipLayer, kept typed as IFeatureLayer so feature-class members need
    ''' no cast.
    ''' </summary>
    Protected mipFeatLayer As IFeatureLayer
    ''' <summary>
    ''' Keyed by subtype name; filled by LayerSubtypes on first access.
    ''' </summary>
    Protected mhtSubtypes As Hashtable

    Public Sub New(ByVal ipLayer As ILayer)
        ' CType throws InvalidCastException when ipLayer is not a feature layer; Nothing passes
        ' through and is then rejected by the base constructor.
        Me.New(CType(ipLayer, IFeatureLayer))
    End Sub

    Public Sub New(ByVal ipFeatLayer As IFeatureLayer)
        MyBase.New(ipFeatLayer)
        mipFeatLayer = ipFeatLayer
        ' Rejecting layers without a feature class lets FeatureClassName and the subtype members
        ' use FeatureClass without a null check.
        If ipFeatLayer.FeatureClass Is Nothing Then
            Throw New ArgumentNullException(String.Format(My.Resources.sFeatureLayerNullException, ipFeatLayer.Name))
        End If
    End Sub

    Public ReadOnly Property FeatureLayer() As IFeatureLayer
        Get
            Return mipFeatLayer
        End Get
    End Property

    Public ReadOnly Property FeatureClassName() As String
        Get
            Return mipFeatLayer.FeatureClass.AliasName
        End Get
    End Property

    ''' <summary>
    ''' False when the feature class does not implement ISubtypes as well as when it has no
    ''' subtypes.
    ''' </summary>
    Public ReadOnly Property HasSubtypes() As Boolean
        Get
            Dim retVal As Boolean
            Try
                retVal = CType(mipFeatLayer.FeatureClass, ISubtypes).HasSubtype
            Catch ex As Exception
                retVal = False
            End Try
            Return retVal
        End Get
    End Property

    Public ReadOnly Property Subtypes() As ISubtypes
        Get
            If HasSubtypes Then
                Return CType(mipFeatLayer.FeatureClass, ISubtypes)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Built once. For example, subtypes (1,"Main") and (2,"Service") give keys "Main" and
    ''' "Service" mapped to LayerSubtype objects with those codes. Keys are case-sensitive. A
    ''' duplicate name makes Add throw; the outer catch logs it and keeps the partial table, which
    ''' is not rebuilt later.
    ''' </summary>
    Public ReadOnly Property LayerSubtypes() As IDictionary
        Get
            If mhtSubtypes Is Nothing Then
                ' first time call, so grab subtypes for layer.
                ' Subsequent calls will simply return hash table
                mhtSubtypes = New Hashtable()
                Try
                    Dim ipSubtypes As ISubtypes = Subtypes
                    Dim ipEnumSubtype As IEnumSubtype = Nothing
                    Try
                        If Not ipSubtypes Is Nothing Then
                            If ipSubtypes.HasSubtype Then
                                ipEnumSubtype = ipSubtypes.Subtypes
                            End If
                        End If
                    Catch exp As Exception
                        ipEnumSubtype = Nothing
                        LogException("LayerSubtypes, exception accessing IEnumSubtype:", exp)
                    End Try
                    If Not ipEnumSubtype Is Nothing Then
                        Dim iCode As Integer
                        ' Next returns the name and writes the code into iCode by reference; a
                        ' Nothing name ends the loop.
                        Dim sName As String = ipEnumSubtype.Next(iCode)
                        Dim SubType As LayerSubtype
                        Do Until sName Is Nothing
                            ' Empty names are skipped so they never become keys.
                            If sName.Length > 0 Then
                                SubType = New LayerSubtype(sName, iCode)
                                mhtSubtypes.Add(sName, SubType)
                            End If
                            sName = ipEnumSubtype.Next(iCode)
                        Loop
                    End If
                Catch ex As Exception
                    LogException("LayerSubtypes, subtypes exception:", ex)
                End Try
            End If
            Return mhtSubtypes
        End Get
    End Property

    ''' <summary>
    ''' Lower-cases before normalizing, the reverse of the order in CompareTo; 0 means the alias
    ''' matches, and the sign follows String.CompareTo.
    ''' </summary>
    Public Function CompareAliasName(ByVal sAliasName As String) As Integer
        Return NormalizeName(Me.FeatureClassName.ToLower()).CompareTo(NormalizeName(sAliasName.ToLower))
    End Function

    ''' <summary>
    ''' Exact, case-sensitive key lookup; an unknown name returns 0, which a caller cannot tell
    ''' apart from a real subtype whose code is 0.
    ''' </summary>
    Public Function FindSubTypeNumber(ByVal sSubtypeName As String) As Integer
        Dim iRetValue As Integer
        Dim htLayerSubTypes As IDictionary = Me.LayerSubtypes
        If htLayerSubTypes.Contains(sSubtypeName) Then
            iRetValue = CType(htLayerSubTypes(sSubtypeName), LayerSubtype).SubtypeCode
        Else
            iRetValue = 0
        End If
        Return iRetValue
    End Function

    ''' <summary>
    ''' Linear scan of the table values; it returns the first match in hashtable order, or an empty
    ''' string when no code matches.
    ''' </summary>
    Public Function FindSubTypeName(ByVal iSubtypeCode As Integer) As String
        Dim sRetVal As String = String.Empty
        Dim htLayerSubTypes As IDictionary = Me.LayerSubtypes
        For Each oSubtype As LayerSubtype In htLayerSubTypes.Values
            If oSubtype.SubtypeCode = iSubtypeCode Then
                sRetVal = oSubtype.SubtypeName
                Exit For
            End If
        Next
        Return sRetVal
    End Function

    ''' <summary>
    ''' When the class has no subtypes, Subtypes is Nothing; the resulting exception is caught and 0
    ''' is returned.
    ''' </summary>
    Public Function FindDefaultSubTypeNumber() As Integer
        Dim iNum As Integer
        Try
            iNum = Me.Subtypes.DefaultSubtypeCode
        Catch ex As Exception
            iNum = 0
        End Try
        Return iNum
    End Function

    ''' <summary>
    ''' True exactly when the cast succeeds; Nothing converts without error, so it also gives True.
    ''' </summary>
    Public Shared Function IsAFeatureLayer(ByVal rcw As Object) As Boolean
        Dim bIsFL As Boolean
        Try
            Dim ipFeatureLayer As IFeatureLayer = CType(rcw, IFeatureLayer)
            bIsFL = True
        Catch exp As Exception
            bIsFL = False
        End Try
        Return bIsFL
    End Function

End Class

''' <summary>
''' Feature-layer searches over one map, all delegated to a MapFeatureLayerCollection created from
''' that map in the constructor.
''' </summary>
Public Class FindFeatureLayersInMap
    Protected mipMap As IMap
    Protected mpColFeatLayer As MapFeatureLayerCollection

    Public Sub New(ByVal ipMap As IMap)
        MyBase.New()
        mipMap = ipMap
        mpColFeatLayer = New MapFeatureLayerCollection(ipMap)
    End Sub

    Public Function FindFeatureLayer(ByVal sLayerName As String) As IFeatureLayer
        Return Me.FindFeatureLayer(sLayerName, False)
    End Function

    ''' <summary>
    ''' The flag chooses matching by feature class name instead of layer name; only the first match
    ''' is returned.
    ''' </summary>
    Public Function FindFeatureLayer(ByVal sLayername As String, ByVal bSearchForFeatureClassName As Boolean) As IFeatureLayer
        If bSearchForFeatureClassName Then
            Return mpColFeatLayer.GetFirstLayerByFeatureClassName(sLayername)
        Else
            Return mpColFeatLayer.GetFirstLayer(sLayername)
        End If
    End Function

    ''' <summary>
    ''' Same choice of match key as FindFeatureLayer, but every match is returned as a list.
    ''' </summary>
    Public Function FindFeatureLayers(ByVal sLayerName As String, ByVal bSearchForFeatureClassName As Boolean) As IList

        If bSearchForFeatureClassName Then
            Return mpColFeatLayer.GetLayersByFeatureClassName(sLayerName)
        Else
            Return mpColFeatLayer.GetLayers(sLayerName)
        End If
    End Function

    Protected Overridable Sub Log(ByVal sMsg As String)
        Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        Logging.NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class

''' <summary>
''' General layer searches over one map; the visible-only choice is fixed at construction and
''' applies to every later search.
''' </summary>
Public Class FindLayersInMap
    Protected mipMap As IMap
    Protected mpColLayer As MapLayerCollection

    Public Sub New(ByVal ipMap As IMap, ByVal bVisibleOnly As Boolean)
        MyBase.New()
        mipMap = ipMap
        ' bVisibleOnly goes to the collection, which decides which layers the searches consider.
        mpColLayer = New MapLayerCollection(ipMap, bVisibleOnly)
    End Sub

    Public Function FindLayer(ByVal sLayername As String) As ILayer
        Return mpColLayer.GetFirstLayer(sLayername)
    End Function

    Public Function FindLayers(ByVal sLayerName As String) As IList
        Return mpColLayer.GetLayers(sLayerName)
    End Function

    Protected Overridable Sub Log(ByVal sMsg As String)
        Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        Logging.NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
