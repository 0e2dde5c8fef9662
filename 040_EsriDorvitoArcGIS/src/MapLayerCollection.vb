Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.LocationUI

Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Use this class to support the enumeration and retrieval of layers. 
''' Items are added to the class by adding a map object or a layer object. Task-specific methods 
''' within individual tasks can be provided in task-specific collection classes.
''' <para>MapLayerCollection inherits from the base class. </para>
''' </summary>
''' <remarks>
''' <para> This class does not maintain references to the layers. It queries them from Arcmap as requested.</para>
''' Produce a collection of baselayer objects. 
''' </remarks>
Public Class MapLayerCollection : Inherits CollectionBase

#Region "Class declarations"
#End Region

#Region "indexed properties"
    ''' <summary>
    ''' Get the layer at the specified index
    ''' </summary>
    ''' <value>The layer located at the specified index</value>
    ''' <remarks></remarks>
    Default Public Property Item(ByVal index As Integer) As ILayer
        Get
            ' Entries are BaseLayer wrappers, so anything placed in InnerList must be a BaseLayer
            ' for this cast to succeed.
            Return CType(List(index), BaseLayer).Layer
        End Get
        Set(ByVal Value As ILayer)
            ' The layer is wrapped and replaces the entry with no visibility filter or composite
            ' expansion.
            List(index) = New BaseLayer(Value)
        End Set
    End Property
#End Region


#Region "Constructor"
    ''' <summary>
    ''' Create an empty collection
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Produce a collection of all baselayer objects.
    ''' </summary>
    ''' <param name="ipMap">Map object containing the layers of interest</param>
    Public Sub New(ByVal ipMap As IMap, ByVal bVisibleOnly As Boolean)
        MyBase.New()
        ' Nothing as the type UID selects the top-level walk in AddLayersFromMap.
        AddLayersFromMap(ipMap, Nothing, bVisibleOnly)
    End Sub

    ''' <summary>
    ''' Produce a collection of baselayer objects of just the layertype specified
    ''' </summary>
    '''<param name="ipMap">Map object containing the layers of interest</param>
    '''<param name="pLayerTypeUID">Unique identifier of the layer types of interest</param>
    '''<param name="bVisibleOnly">Only add visible layers to the collection</param>
    Public Sub New(ByVal ipMap As IMap, ByVal pLayerTypeUID As ESRI.ArcGIS.esriSystem.UID, ByVal bVisibleOnly As Boolean)
        MyBase.New()
        AddLayersFromMap(ipMap, pLayerTypeUID, bVisibleOnly)
    End Sub
#End Region

    ''' <summary>
    ''' Add Baselayer 
    ''' </summary>
    ''' <param name="item">Layer to be added to the collection</param>
    ''' <remarks>No checking is done to determine if the layer is already in the collection. 
    ''' This task is left to the <see cref="Utilities.MapUtilities">utilities class</see>
    ''' </remarks>
    Public Sub Add(ByVal item As ILayer)
        AddLayerToList(item, False)
    End Sub

    ''' <summary>
    '''     Given a map object supplied by the caller, append any layers found therein to the baselayers collection.
    ''' </summary>
    ''' <param name="ipMap">Map object references Arcmap's map</param>
    ''' <param name="pLayerTypeUID">Used to specify the UID of a specific layer type to return</param>
    ''' <param name="bVisibleOnly">when True, allows caller to filter only visible layers</param>
    ''' <remarks></remarks>
    Protected Sub AddLayersFromMap(ByVal ipMap As IMap, ByVal pLayerTypeUID As ESRI.ArcGIS.esriSystem.UID, ByVal bVisibleOnly As Boolean)
        ' With a type UID, IMap.Layers is asked recursively, so nested layers of that type come
        ' straight from the enumerator. A composite among them is still expanded by
        ' AddLayerToList.
        If pLayerTypeUID Is Nothing = False Then
            'a specified layer type has been passed get only those layers
            Dim pEnumLayer As IEnumLayer = ipMap.Layers(pLayerTypeUID, True)
            pEnumLayer.Reset()

            Dim pLayer As ILayer = pEnumLayer.Next
            While pLayer Is Nothing = False
                AddLayerToList(pLayer, bVisibleOnly)
                pLayer = pEnumLayer.Next
            End While
            ' Return keeps the top-level walk below from also running, so only one branch ever
            ' adds layers.
            Return
        End If

        ' Without a type UID only top-level layers are read here; group contents arrive through
        ' the recursion in AddLayerToList. A map with no layers adds nothing.
        For idx As Integer = 0 To ipMap.LayerCount - 1
            Dim ipLayer As ILayer = ipMap.Layer(idx)
            AddLayerToList(ipLayer, bVisibleOnly)
        Next
    End Sub

    ''' <summary>
    '''     Given a layer object supplied by the caller, append the layer to the baselayers collection.
    ''' </summary>
    ''' <param name="ipLayer">Layer object references Arcmap's map layer collection</param>
    ''' <param name="bVisibleOnly">when True only visible layers will be added to the collection</param>
    ''' <remarks></remarks>
    Protected Overridable Sub AddLayerToList(ByVal ipLayer As ILayer, ByVal bVisibleOnly As Boolean)
        Dim bAddLayer As Boolean = False

        'if the layer is visible ok to use it.
        If bVisibleOnly And ipLayer.Visible Then
            bAddLayer = True
        ElseIf bVisibleOnly = False Then
            bAddLayer = True
        End If

        If bAddLayer Then
            Dim pBaseLayer As New BaseLayer(ipLayer)
            ' For a composite layer the parent is added before its children, in child index order.
            ' With bVisibleOnly, a hidden composite is skipped along with all its children,
            ' because the recursion runs only inside this branch.
            If pBaseLayer.IsCompositeLayer Then
                'add the parent but continue the enumeration down the chain.
                Me.InnerList.Add(pBaseLayer)
                Dim ipCompositeLayer As ICompositeLayer = DirectCast(pBaseLayer.Layer, ICompositeLayer)
                For lIdx As Integer = 0 To ipCompositeLayer.Count - 1
                    ' Each child is tested against its own Visible flag with the same filter.
                    AddLayerToList(ipCompositeLayer.Layer(lIdx), bVisibleOnly)
                Next
            Else
                Me.InnerList.Add(pBaseLayer)
            End If
        End If
    End Sub

    ''' <summary>
    '''     Determine if a layer with the specified layer name is already in
    '''     the collection.
    ''' </summary>
    ''' <param name="sLayerName">String containing the name of the target layer</param>
    ''' <returns>True if the requested layer is already in the collection</returns>
    ''' <remarks></remarks>
    Public Function Contains(ByVal sLayerName As String) As Boolean
        ' The scan stops at the first match, and an empty collection returns False.
        For Each pBaseLayer As BaseLayer In List
            If pBaseLayer.CompareTo(sLayerName) = 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Given a layer name, this function returns the first baselayer with the specified name
    ''' </summary>
    ''' <param name="slayerName">Name of the BaseLayer layer</param>
    ''' <returns>Layer object</returns>
    ''' <remarks></remarks>
    Public Function GetFirstLayer(ByVal slayerName As String) As ILayer
        ' The earliest match in list order wins, which puts a composite parent ahead of its own
        ' children.
        For Each pBaseLayer As BaseLayer In Me.List
            If pBaseLayer.CompareTo(slayerName) = 0 Then
                Return pBaseLayer.Layer
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Return the list of base layers held in the collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function GetLayers() As IList
        ' Returns the live list of BaseLayer wrappers rather than ILayer objects; changes made
        ' through it alter the collection.
        Return Me.List
    End Function

    ''' <summary>
    ''' Given a layer name, this function returns all layers that match the specified name
    ''' </summary>
    ''' <param name="slayerName">Name of the baseLayer</param>
    ''' <returns>Collection containing zero to n layer objects</returns>
    ''' <remarks></remarks>
    Public Overridable Function GetLayers(ByVal slayerName As String) As IList
        Dim layers As New ArrayList
        ' With no match an empty ArrayList is returned, never Nothing.
        If Me.Contains(slayerName) Then
            For Each pBaseLayer As BaseLayer In Me.List
                If pBaseLayer.CompareTo(slayerName) = 0 Then
                    layers.Add(pBaseLayer.Layer)
                End If
            Next
        End If
        Return layers
    End Function
End Class

''' <summary>
''' Configuration class allowing a layer's source to containsd in either Arcmap or this project class.
''' </summary>
Public Class BaseLayerSource : Implements IComparable

#Region "Class declarations"
    ''' <summary>
    ''' The data type selects the workspace factory in FileLayerSource.ConfigureSource: TXT opens a
    ''' text file, DBF a shapefile table. TXT is the default.
    ''' </summary>
    Public Enum SourceDataType
        TXT
        DBF
    End Enum
#End Region

#Region "FullyImplementedSourceProperties"
    Protected mSource As String = ""
    Protected mSourceName As String = ""
    ''' <summary>
    ''' Holds the ITable opened by a subclass ConfigureSource, or one assigned through SourceObject.
    ''' MakeFeatureLayer requires it to be an ITable and IDataset.
    ''' </summary>
    Protected mSourceObject As Object
    Protected mXCoordFld As String = ""
    Protected mYCoordFld As String = ""
    Protected mWhereClause As String = ""
    Protected mSrcDataType As BaseLayerSource.SourceDataType = BaseLayerSource.SourceDataType.TXT
    Protected mErr As String = ""
    Protected mpFeatureLayer As IFeatureLayer
    Protected mtag As Object
    Protected mpSpatialRef As ISpatialReference
    ''' <summary>
    ''' An empty value means no override, and XYFeatureLayer then keeps the layer's own name.
    ''' </summary>
    Protected msFeatLyrName As String = ""
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub

    '''<summary>
    ''' Create a FileSource object
    '''</summary>
    Public Sub New(ByVal SourceType As BaseLayerSource.SourceDataType)
        mSrcDataType = SourceType
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Name of the field holding the X coordinate
    ''' </summary>
    ''' <remarks></remarks>
    Public Property XField() As String
        Get
            Return mXCoordFld
        End Get
        Set(ByVal Value As String)
            mXCoordFld = Value
        End Set
    End Property

    ''' <summary>
    ''' Name of the field holding the Y coordinate
    ''' </summary>
    ''' <remarks></remarks>
    Public Property YField() As String
        Get
            Return mYCoordFld
        End Get
        Set(ByVal Value As String)
            mYCoordFld = Value
        End Set
    End Property

    ''' <summary>
    ''' Object (table) used as the source of the layer.
    ''' </summary>
    ''' <value>New source object</value>
    ''' <remarks></remarks>
    Public Property SourceObject() As Object
        Get
            Return mSourceObject
        End Get
        Set(ByVal Value As Object)
            mSourceObject = Value
        End Set
    End Property

    ''' <summary>
    ''' Fully qualified path to the source of interest.
    ''' </summary>
    ''' <value>New source property</value>
    ''' <remarks></remarks>
    Public Property ConnectionString() As String
        Get
            Return mSource
        End Get
        Set(ByVal Value As String)
            mSource = Value
            ' Setting the connection string opens the source at once through ConfigureSource. In
            ' the subclasses this can throw ApplicationException. For a database source,
            ' SourceName must be set first or the first table is chosen.
            ConfigureSource()
        End Set
    End Property

    ''' <summary>
    ''' Path and file name of the source
    ''' </summary>
    ''' <value>If not previously set, returns the filename portion of the source</value>
    ''' <remarks></remarks>
    Public Property SourceName() As String
        Get
            Return mSourceName
        End Get
        Set(ByVal Value As String)
            mSourceName = Value
        End Set
    End Property

    ''' <summary>
    ''' Type of file used to define layer source
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property SourceType() As SourceDataType
        Get
            Return mSrcDataType
        End Get
    End Property

    Public Property Tag() As Object
        Get
            Return mtag
        End Get
        Set(ByVal Value As Object)
            mtag = Value
        End Set
    End Property

    ''' <summary>
    ''' Use this field to reduce selection of records working with XYEvents
    ''' </summary>
    Public Property WhereClause() As String
        Get
            Return mWhereClause
        End Get
        Set(ByVal Value As String)
            mWhereClause = Value
            ' Setting the where clause builds or updates the layer immediately, so SourceObject
            ' and the X/Y fields must already be valid or this throws.
            MakeFeatureLayer()
        End Set
    End Property

    ''' <summary>
    ''' Pass and Receive a XYEvent layer. Configured from Whereclause, Xyfields, Sourcename and connection string.
    ''' </summary>
    Public Property XYFeatureLayer() As ESRI.ArcGIS.Carto.IFeatureLayer
        Get
            ' The layer is created only on the first call and reused afterwards; each get
            ' re-applies the where clause to it.
            MakeFeatureLayer()

            ' if a feature layer name is specified then set it as the name of the feature layer
            If Me.msFeatLyrName.Length > 0 Then
                ' The compare ignores case, so a name differing only in case is left as it is.
                If String.Compare(mpFeatureLayer.Name, Me.msFeatLyrName, True) <> 0 Then
                    mpFeatureLayer.Name = Me.msFeatLyrName
                End If
            End If

            Return mpFeatureLayer
        End Get
        Set(ByVal Value As ESRI.ArcGIS.Carto.IFeatureLayer)
            ' A layer assigned here makes MakeFeatureLayer skip creation and only adjust its
            ' definition expression.
            mpFeatureLayer = Value
        End Set
    End Property

    Public Property SpatialReference() As ISpatialReference
        Get
            Return mpSpatialRef
        End Get
        Set(ByVal value As ISpatialReference)
            mpSpatialRef = value
        End Set
    End Property

    '************************************************************************
    ' Specifies the name for the feature layer if created. If no name is provided
    ' then the default name is given.
    '************************************************************************
    Public Property FeatureLayerName() As String
        Get
            Return Me.msFeatLyrName
        End Get
        Set(ByVal value As String)
            ' An empty value is ignored, so a name once set cannot be cleared this way.
            If value.Length > 0 Then
                Me.msFeatLyrName = value
            End If
        End Set
    End Property


#End Region

#Region "Protected Methods"
    ''' <summary>
    ''' Retrieve the data path and file name
    ''' </summary>
    ''' <param name="dataFile">Parameter is updated to reflect the file name extracted from the the data path</param>
    ''' <param name="dataPath">Parameter is updated to reflect the data path extracted from the the data path</param>
    ''' <returns>True if split was successful otherwise its false and error is reported in mErr</returns>
    ''' <remarks></remarks>
    Protected Friend Overridable Function SplitPath(ByRef dataFile As String, ByRef dataPath As String) As Boolean
        Try

            '1. Get the file name
            dataFile = IO.Path.GetFileName(mSource)

            'Do we have valid data?
            If IsNothing(dataFile) Then
                mErr = My.Resources.sLayerSourceNoPath
                Return False
            ElseIf dataFile.Length < 1 Then
                mErr = My.Resources.sLayerSourceNoFile
                Return False
            End If

            '2. Get the directory
            dataPath = IO.Path.GetDirectoryName(mSource)
            'If dataPath is nothing, indicates MySource may be the root directory alone.
            If IsNothing(dataPath) Then
                dataPath = IO.Path.GetPathRoot(mSource)
            ElseIf String.Compare(dataPath, "", True) = 0 Then
                dataPath = IO.Path.GetPathRoot(mSource)
            End If

            'Do we have valid data?
            If IsNothing(dataPath) Then
                mErr = My.Resources.sLayerSourceNoPath
                Return False
            ElseIf dataPath.Length < 1 Then
                mErr = My.Resources.sLayerSourceNoPath
                Return False
            End If

            Return True

        Catch ex As System.ArgumentException
            mErr = ex.Message
            Return False
        Catch ex As Exception
            mErr = "Exception caught in SplitPath: " & ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Configure from layersource from data source. Pure Virtual
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overridable Sub ConfigureSource()

    End Sub

    ''' <summary>
    ''' Check for a valid layer definition
    ''' </summary>
    ''' <remarks>Throws an application exception in the event of a bad configuration</remarks>
    Protected Sub MakeFeatureLayer()
        Dim pFeatureLayerDef As IFeatureLayerDefinition
        Dim pTableName As ESRI.ArcGIS.esriSystem.IName
        Try
            If IsNothing(mpFeatureLayer) Then
                ' The table is opened only once. mSourceObject must be an ITable that is also an
                ' IDataset, whose FullName names the event table.
                pTableName = CType(CType(mSourceObject, ITable), IDataset).FullName
                CreateXYEventLayer(pTableName)
            End If

            'Get a reference to the layer's interface
            pFeatureLayerDef = CType(mpFeatureLayer, IFeatureLayerDefinition)

            'Recall that a filtered event table has already been defined. See if we should
            'further reduce the feature layer contents by defining an expression.
            If pFeatureLayerDef.DefinitionExpression.Length < 1 Then
                pFeatureLayerDef.DefinitionExpression = mWhereClause
            ElseIf (mWhereClause.Length < 1) Then
                pFeatureLayerDef.DefinitionExpression = ""
            ElseIf String.Compare(pFeatureLayerDef.DefinitionExpression, mWhereClause) <> 0 Then
                'We have an existing filter and a new filter to replace it
                pFeatureLayerDef.DefinitionExpression = mWhereClause
            End If

        Catch ex As System.Runtime.InteropServices.COMException
            ' COM failures become ApplicationException carrying the HRESULT. An
            ' ApplicationException already raised by CreateXYEventLayer passes through unchanged
            ' instead of being wrapped twice.
            Throw New System.ApplicationException("Exception caught in MakeFeatureLayer: " & ex.Message & Space(2) & ex.ErrorCode.ToString)

        Catch ex As System.ApplicationException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("Exception caught in MakeFeatureLayer", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Examine the source object. If it is a IXfields then 
    ''' verify the fields are numeric before attempting to compose the XYEvent layer.
    ''' </summary>
    ''' <remarks>Throws appliaction exception in the event of a bad configuration</remarks>
    Protected Sub CheckForValidOrdFields()
        Dim pTable As ITable = Nothing

        Try
            ' A failed cast is swallowed and leaves pTable Nothing, so the error surfaces from
            ' IsFieldNumeric instead of here.
            pTable = CType(mSourceObject, ITable)
        Catch ex As Exception
        End Try

        Try
            ' X is checked before Y, so only the first bad field is reported.
            If IsFieldNumeric(pTable, XField) = False Then
                Throw New System.ApplicationException("XField is not numeric")
            End If

            If IsFieldNumeric(pTable, YField) = False Then
                Throw New System.ApplicationException("YField is not numeric")
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Verify the field exists and is numeric
    ''' </summary>
    ''' <param name="pTable">TableName containing the field of interest</param>
    ''' <param name="fieldname">Name of the field.</param>
    ''' <returns>True if the field exists and is numeric</returns>
    ''' <remarks>Throws application exception if the field name is invalid.</remarks>
    Protected Function IsFieldNumeric(ByVal pTable As ITable, ByVal fieldname As String) As Boolean
        Dim pField As IField = Nothing
        Dim nIdx As Integer

        Try
            nIdx = pTable.FindField(fieldname)
            ' A missing field throws rather than returning False, so False means only that the
            ' field exists but is not numeric.
            If nIdx > -1 Then
                pField = pTable.Fields.Field(nIdx)
                If IsNothing(pField) = False Then
                    ' Only Double, Integer, Single and SmallInteger count as numeric; a string
                    ' field, for example, returns False.
                    If pField.Type = esriFieldType.esriFieldTypeDouble _
                    Or pField.Type = esriFieldType.esriFieldTypeInteger _
                    Or pField.Type = esriFieldType.esriFieldTypeSingle _
                    Or pField.Type = esriFieldType.esriFieldTypeSmallInteger Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Throw New System.ApplicationException("Fieldname is not valid")
                End If
            Else
                Throw New System.ApplicationException(String.Format(My.Resources.sLayerSourceNoField, fieldname))
            End If
        Catch ex As System.ApplicationException
            Throw

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Create a new feature layer on the fly.
    ''' </summary>
    ''' <param name="pTableName">TableName object containing the source to be used to create the layer.</param>
    ''' <remarks>Throws an application exception if the data is invalid.</remarks>
    Protected Sub CreateXYEventLayer(ByVal pTableName As ESRI.ArcGIS.esriSystem.IName)
        Dim pXYProperties As IXYEvent2FieldsProperties
        Dim pGCS As IGeographicCoordinateSystem
        Dim pXYEventSource As IXYEventSource
        Dim pXYPageExt As New XYDataSourcePageExtension

        Try
            ' Fields are validated before any COM object is built, so bad names fail with a
            ' readable message.
            CheckForValidOrdFields()
        Catch ex As Exception
            Throw
        End Try

        Try
            'Create the X,Y Event stuff.
            pXYProperties = New ESRI.ArcGIS.Geodatabase.XYEvent2FieldsPropertiesClass
            pXYProperties.XFieldName = XField.ToString
            pXYProperties.YFieldName = YField.ToString
            ' An empty Z field name makes the events two-dimensional.
            pXYProperties.ZFieldName = ""

            Dim pSpatialReferenceFactory As ISpatialReferenceFactory = New SpatialReferenceEnvironmentClass
            ' The WGS 1984 system is created on every call but used only when no SpatialReference
            ' has been set.
            pGCS = pSpatialReferenceFactory.CreateGeographicCoordinateSystem(esriSRGeographicCoordinateSystemType.esriSRGeoCS_WGS1984)

            Dim pXYEventSourceName As IXYEventSourceName
            pXYEventSourceName = New XYEventSourceNameClass
            With pXYEventSourceName
                .EventProperties = pXYProperties

                'To avoid cases where the XY Coord is cleared (an event also outside Of my 
                'europe or US sandbox), Then set the GCS To a default WGS 1984 value.
                'Ultimately, We may need to allow the user to specify the datum of interest.
                If IsNothing(mpSpatialRef) Then
                    'the user has not specified a projection so we can default ourselves to a our sandbox.
                    .SpatialReference = pGCS
                Else
                    'the user has specified a projection so recommended projected the data to the specified coordinate
                    .SpatialReference = mpSpatialRef
                End If

                .EventTableName = pTableName
            End With

            ' Opening the name object yields the event source, which serves as the layer's feature
            ' class.
            pXYEventSource = CType(CType(pXYEventSourceName, ESRI.ArcGIS.esriSystem.IName).Open, IXYEventSource)

            'Create the Feature Layer.
            Me.mpFeatureLayer = New ESRI.ArcGIS.Carto.FeatureLayer
            Me.mpFeatureLayer.FeatureClass = pXYEventSource
            ' The layer name falls back to the connection string when SourceName is empty. IIf
            ' evaluates both branches, so both strings are read either way.
            Me.mpFeatureLayer.Name = IIf(Me.SourceName.Length < 1, Me.ConnectionString, Me.SourceName).ToString

            'Enable the context menu function of your choice here
            CType(Me.mpFeatureLayer, ILayerExtensions).AddExtension(pXYPageExt)

        Catch ex As System.Runtime.InteropServices.COMException
            ' COM errors are rewrapped with the HRESULT ahead of the message; any other error is
            ' kept as the inner exception.
            Throw New System.ApplicationException("Exception caught in CreateXYEventLayer: " & ex.ErrorCode.ToString & Space(5) & ex.Message)
        Catch ex As Exception
            Throw New System.ApplicationException("Exception caught in CreateXYEventLayer", ex)
        End Try
    End Sub
#End Region

#Region "Public Functions"
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

    End Function

    '''<summary>
    ''' Provide caption for summary line.
    '''</summary>
    '''<remarks></remarks>
    Public Overrides Function ToString() As String
        Try
            ' Returns the raw connection string, which is "" until one is set.
            Return mSource
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region
End Class

''' <summary>
''' Object containing a source connection string to a database 
''' </summary>
''' <remarks></remarks>
Public Class DbLayerSource : Inherits BaseLayerSource

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

    ''' <summary>
    ''' Configure data source for a database layersource
    ''' </summary>
    ''' <remarks>Throws application exception if the source cannot be opened or the source connection fails</remarks>
    Protected Overrides Sub ConfigureSource()
        Dim pProp As ESRI.ArcGIS.esriSystem.IPropertySet
        Dim pWorkspace As IWorkspace
        Dim pfeatureWorkSpace As IFeatureWorkspace
        Dim pTable As ITable

        'Configure source database
        Try
            ' This ApplicationException is caught just below and rethrown with the
            ' sConnectionInvalidException text in front.
            If mSource.Length < 1 Then
                Throw New System.ApplicationException(My.Resources.sConnectionStringInvalidException)
            End If
            pProp = New ESRI.ArcGIS.esriSystem.PropertySet
            ' mSource is passed whole as the OLE DB connection string of the workspace.
            pProp.SetProperty("CONNECTSTRING", mSource)
            pWorkspace = New ESRI.ArcGIS.DataSourcesOleDB.OLEDBWorkspaceFactory().Open(pProp, 0)

        Catch ex As Exception
            Throw New System.ApplicationException(String.Concat(My.Resources.sConnectionInvalidException, " ", ex.Message))
        End Try

        Try
            'If a table name was not specified then use the first table in the table list
            If mSourceName.Length < 1 Then
                Dim pName As IDatasetName
                ' With no table name given, the first dataset of any type in the workspace is
                ' used. If the workspace lists none, mSourceName stays empty and OpenTable is
                ' still attempted with it.
                pName = pWorkspace.DatasetNames(esriDatasetType.esriDTAny).Next
                If Not IsNothing(pName) Then
                    mSourceName = pName.Name

                    ' if it has a '$' in it without single quotes delimiters then we wrap it in square brackets
                    If mSourceName.IndexOf("$") > -1 _
                    And mSourceName.IndexOf("'") < 0 Then
                        mSourceName = "[" + mSourceName + "]"
                    End If
                End If
            End If

            pfeatureWorkSpace = DirectCast(pWorkspace, IFeatureWorkspace)

            ' Now open the table but try several times to get it right.
            ' 1. See if it would work as is.
            ' 2. If not, see if we can make it work by adding square brackets to it to accomidate things like spaces in the name.
            ' 3. If it still fails then try to remove the single quote marks if it had single quote marks in it; since we made it
            '    that the manual configuration properties only want the name not the single quote marks.
            Try
                ' Open is tried in up to three forms: the name as given, then wrapped in square
                ' brackets, then bracketed with single quotes removed. Example: 'My Sheet$'
                ' becomes ['My Sheet$'], then [My Sheet$]. mSourceName keeps the last form tried,
                ' so SourceName reads back changed.
                pTable = pfeatureWorkSpace.OpenTable(mSourceName)
            Catch ex As Exception
                ' if it has no square brackets then try to add them.
                If mSourceName.IndexOf("[") < 0 _
                And mSourceName.IndexOf("]") < 0 Then

                    ' it has no square brackets so we try to add them
                    mSourceName = "[" + mSourceName + "]"

                    Try
                        ' it the name with square brackets opens then we are fine.
                        pTable = pfeatureWorkSpace.OpenTable(mSourceName)
                    Catch ex1 As Exception
                        ' if it still does not open; see if the problem is with single quote marks like for worksheets;
                        ' we removed them because the manual mode only wants the worksheet name not the single quote marks.
                        mSourceName = mSourceName.Replace("'", "")
                        ' This third attempt is not guarded, so its exception goes to the outer
                        ' Catch and is wrapped with the table name.
                        pTable = pfeatureWorkSpace.OpenTable(mSourceName)
                    End Try

                Else

                    ' it had square brackets already and we are just puzzled so throw original exception.
                    Throw

                End If
            End Try

            'store the opened table as the source object
            mSourceObject = pTable

        Catch ex As Exception
            Throw New System.ApplicationException(String.Concat(String.Format(My.Resources.sConnectionOpenTableException, mSourceName), ": ", ex.Message))
        End Try

    End Sub
End Class

''' <summary>
''' Class enables containment of file information which can be used to create a layer.
''' </summary>
Public Class FileLayerSource : Inherits BaseLayerSource

#Region "Constructors"
    ''' <summary>
    ''' Create a FileSource object
    ''' </summary>
    Public Sub New(ByVal SourceType As SourceDataType)
        MyBase.New(SourceType)
    End Sub
#End Region

    ''' <summary>
    ''' Use Mysource as the source object and configure it.
    ''' </summary>
    ''' <remarks>Throws Application exception in the event of a bad configuration</remarks>
    Protected Overrides Sub ConfigureSource()
        Dim fileName As String = ""
        Dim dataPath As String = ""
        Dim pWorkspace As IWorkspace

        Try
            ' mErr is cleared so the thrown message reflects only this SplitPath call.
            mErr = ""
            If SplitPath(fileName, dataPath) = False Then
                Throw New System.ApplicationException(mErr)
            End If

            Select Case mSrcDataType
                Case SourceDataType.TXT
                    'Configure source is textfile
                    pWorkspace = New ESRI.ArcGIS.DataSourcesOleDB.TextFileWorkspaceFactory().OpenFromFile(dataPath, 0)

                Case SourceDataType.DBF
                    'Configure source is Shapefile "DBF"
                    pWorkspace = New ESRI.ArcGIS.DataSourcesFile.ShapefileWorkspaceFactory().OpenFromFile(dataPath, 0)

                Case Else
                    Throw New System.ApplicationException("Specified data source " & mSrcDataType.ToString & " is not supported for FileLayerSource types")

            End Select

            ' The workspace is the directory and the table is opened by its file name, e.g.
            ' "pts.csv" inside "C:\data".
            Dim pTable As ITable = CType(pWorkspace, IFeatureWorkspace).OpenTable(fileName)
            If (IsNothing(pTable)) Then
                Throw New System.ApplicationException("Unable to open table")
            End If

            'store the opened table as the source object
            mSourceObject = pTable

            ' SourceName defaults to the file name without extension when the file exists, e.g.
            ' "C:\data\pts.csv" gives "pts"; otherwise it is the whole connection string.
            If mSourceName.Length < 1 Then
                'Extract the SourceName
                mSourceName = mSource
                If IO.File.Exists(mSourceName) Then
                    mSourceName = IO.Path.GetFileNameWithoutExtension(mSourceName)
                End If
            End If

        Catch ex As System.ApplicationException
            ' Messages from SplitPath or a failed open pass through unchanged.
            Throw

        Catch ex As System.Runtime.InteropServices.COMException
            ' COM errors with an empty message are replaced by readable text.
            If ex.Message.Length < 1 Then
                Throw New System.ApplicationException("Unable to read this data source. " & Environment.NewLine & "Verify there is data in this source.")
            Else
                Throw New System.ApplicationException(ex.Message)
            End If

        Catch ex As Exception
            Throw New System.ApplicationException("An error occurred while configuring this layersource", ex)
        End Try

    End Sub
End Class
