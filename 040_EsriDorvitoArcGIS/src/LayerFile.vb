' Loads ArcGIS layer (.lyr) files into a map, saves map layers back out as layer files, and offers
' simple lookups over a map's layers. LayerFile binds a GxLayer to one file path and ranks the
' layer for sorting. LayerFileReader uses those ranks through a SortedList keyed by the LayerFile
' objects themselves. It adds composite layers first, noting their component names so that
' standalone layers with the same names are skipped, and it exposes the loaded layers through
' IEnumLayer. LayerFileWriter looks up named feature layers in a map and writes each one through
' LayerFile.MakeNew. ManageLayersInMap wraps a map with find, list and visibility helpers built on
' layer collection classes.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework
Imports Esri.Dorvito.Common.Logging



Public Class LayerFile

    Implements IComparable

    ''' <summary>
    ''' GxLayer that ties the in-memory layer to a .lyr file path; every member of this class reads
    ''' or writes through it.
    ''' </summary>
    Private mipGxLayer As IGxLayer
    ''' <summary>
    ''' Cached sort rank. Zero or less means it has not been computed yet, so the SortOrdinal getter
    ''' derives it on first read.
    ''' </summary>
    Private miSortOrdinal As Integer
    ''' <summary>
    ''' Multiplier applied to every CompareTo result: 1 keeps ascending order and -1 reverses it.
    ''' </summary>
    Private miReverseSort As Integer

    ''' <summary>
    ''' Creates an unbound layer object for writing a new file through MakeNew; the sort direction
    ''' starts reversed (-1).
    ''' </summary>
    Public Sub New()
        mipGxLayer = New GxLayerClass
        miReverseSort = -1
        miSortOrdinal = 0
    End Sub

    ''' <summary>
    ''' Opens an existing layer file. Any failure, including the explicit no-layer check below, is
    ''' rethrown as an ApplicationException wrapping the cause.
    ''' </summary>
    Public Sub New(ByVal sLayerFileName As String, ByVal bSortInReverse As Boolean)
        miSortOrdinal = 0
        Try
            'create a new GxLayer object
            mipGxLayer = New GxLayerClass
            'need to set the path as opposed to creating it this way
            CType(mipGxLayer, IGxFile).Path = sLayerFileName
            ' IIf evaluates both branches and returns Object, hence the CInt; True gives -1, which
            ' flips the sign of CompareTo results.
            miReverseSort = CInt(IIf(bSortInReverse, -1, 1))
            ' A Nothing layer after setting Path counts as a failed load; the exception thrown
            ' here is caught just below and nested inside the create exception.
            If mipGxLayer.Layer Is Nothing Then
                Throw New ApplicationException(String.Format(My.Resources.sLayerFileCreateError, sLayerFileName))
            End If
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sLayerFileCreateException, sLayerFileName), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a layer file without a sort direction, so miReverseSort and miSortOrdinal keep their
    ''' default of zero.
    ''' </summary>
    Public Sub New(ByVal sLayerFileName As String)
        Try
            'create a new GxLayer object
            mipGxLayer = New GxLayerClass
            'need to set the path as opposed to creating it this way
            CType(mipGxLayer, IGxFile).Path = sLayerFileName
        Catch ex As Exception
            Throw New ApplicationException(String.Format(My.Resources.sLayerFileAccessException, sLayerFileName), ex)
        End Try
    End Sub

    Public ReadOnly Property Name() As String
        Get
            ' Reads through to the layer, so it throws if the file produced no layer.
            Return mipGxLayer.Layer.Name
        End Get
    End Property

    Public Property Layer() As ILayer
        Get
            Return mipGxLayer.Layer
        End Get
        Set(ByVal ipLayer As ILayer)
            mipGxLayer.Layer = ipLayer
        End Set
    End Property

    Public ReadOnly Property IsCompositeLayer() As Boolean
        Get
            Dim pCompositeLayer As ICompositeLayer = Nothing
            Try
                ' CType to a COM interface raises InvalidCastException when the layer lacks
                ' ICompositeLayer; the catch turns that into False, and a Nothing layer casts to
                ' Nothing and also gives False.
                pCompositeLayer = CType(mipGxLayer.Layer, ICompositeLayer)
            Catch ex As Exception
                'obviously it is not a composite layer
                pCompositeLayer = Nothing
            End Try
            Return Not (pCompositeLayer Is Nothing)
        End Get
    End Property

    Public ReadOnly Property IsFeatureLayer() As Boolean
        Get
            Dim pFeatureLayer As IFeatureLayer = Nothing
            Try
                ' Same cast-and-catch test as IsCompositeLayer, applied to IFeatureLayer.
                pFeatureLayer = CType(mipGxLayer.Layer, IFeatureLayer)
            Catch ex As Exception
                'obviously it is not a feature layer
                pFeatureLayer = Nothing
            End Try
            Return Not (pFeatureLayer Is Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Rank used by CompareTo: 1 for annotation or dimension, 2 for points, 3 for line-like shapes,
    ''' 4 for areas, 5 for other shapes of simple or network features, and 99 for everything else. A
    ''' value above zero given to the setter is returned unchanged.
    ''' </summary>
    Public Property SortOrdinal() As Integer
        Get
            ' Example: a polyline feature layer read for the first time holds 0, passes this test,
            ' and ends at 3; later reads return the cached 3.
            If miSortOrdinal <= 0 Then
                ' Kept for layers that are not feature layers, or whose feature type matches
                ' neither case below.
                miSortOrdinal = 99

                If Me.IsFeatureLayer Then
                    Dim pFeatureLayer As IFeatureLayer = CType(mipGxLayer.Layer, IFeatureLayer)
                    Select Case pFeatureLayer.FeatureClass.FeatureType
                        Case ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTAnnotation, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTCoverageAnnotation, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTDimension
                            miSortOrdinal = 1
                        Case ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimple, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimpleEdge, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimpleJunction, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTComplexEdge, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTComplexJunction, _
                             ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimple
                            ' Only simple and network feature types reach this geometry test, and
                            ' a shape outside the three groups gives 5.
                            Select Case pFeatureLayer.FeatureClass.ShapeType
                                Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryMultipoint
                                    miSortOrdinal = 2
                                Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryLine, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPath, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryBezier3Curve, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryEllipticArc, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolyline, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryCircularArc
                                    miSortOrdinal = 3
                                Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryEnvelope, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon, _
                                     ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryRing
                                    miSortOrdinal = 4
                                Case Else
                                    miSortOrdinal = 5
                            End Select
                    End Select
                End If
            End If
            Return miSortOrdinal
        End Get
        Set(ByVal iSortOrdinal As Integer)
            miSortOrdinal = iSortOrdinal
        End Set
    End Property

    ''' <summary>
    ''' The order of steps matters: the path is set, New creates an empty file at that path, the
    ''' layer is assigned, and Save writes it. Any error comes back wrapped in an
    ''' ApplicationException.
    ''' </summary>
    Public Sub MakeNew(ByVal ipLayer As ILayer, ByVal sLayerFile As String)
        Try
            Dim pGxFile As IGxFile = CType(mipGxLayer, IGxFile)
            pGxFile.Path = sLayerFile
            pGxFile.[New]()
            Me.Layer = ipLayer
            pGxFile.Save()
        Catch ex As Exception
            Throw New ApplicationException("Exception in MakeNew:", ex)
        End Try
    End Sub

    Sub InsertToMap(ByVal ipMap As IMap)
        ' Placement is left to IMap.AddLayer's own default.
        ipMap.AddLayer(mipGxLayer.Layer)
    End Sub

    Sub AppendToMap(ByVal ipMap As IMap)
        ipMap.AddLayer(mipGxLayer.Layer)
        ' After the add, LayerCount - 1 is the last index. Example: with 4 layers in the map, the
        ' count becomes 5 and the new layer moves to index 4, the bottom of the order.
        ipMap.MoveLayer(mipGxLayer.Layer, ipMap.LayerCount - 1)
    End Sub

    Sub SetVisibleAndSelectable()
        ' Shorthand that makes the layer both visible and selectable.
        SetVisibleAndSelectable(True, True)
    End Sub

    Sub SetVisibleAndSelectable(ByVal bVisible As Boolean, ByVal bSelectable As Boolean)
        ' For a composite, only its direct children are set, and each child must be a feature
        ' layer or the cast throws. Otherwise the layer itself must be a feature layer.
        If Me.IsCompositeLayer Then
            With CType(mipGxLayer.Layer, ICompositeLayer)
                For x As Integer = 0 To .Count - 1
                    .Layer(x).Visible = bVisible
                    CType(.Layer(x), IFeatureLayer).Selectable = bSelectable
                Next
            End With
        Else
            mipGxLayer.Layer.Visible = bVisible
            CType(mipGxLayer.Layer, IFeatureLayer).Selectable = bSelectable
        End If
    End Sub

    ''' <summary>
    ''' Orders by rank, then by name, then multiplies by miReverseSort. Example: annotation (1)
    ''' against polygon (4) gives -3, times -1 is 3, so the polygon comes first. A non-LayerFile
    ''' argument makes the cast throw.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim pOther As LayerFile = CType(obj, LayerFile)
        Dim iResult As Integer = SortOrdinal - pOther.SortOrdinal
        ' String.CompareTo is a case-sensitive, culture-aware comparison.
        If iResult = 0 Then iResult = Name.CompareTo(pOther.Name)
        Return iResult * miReverseSort
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' The hash follows the layer name, which matches the name tie-break used in CompareTo.
        Return Name.GetHashCode()
    End Function

#Region "Logging"

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

#End Region

End Class ' LayerFile

'this class manages a layer file OR a collection of layer files
Public Class LayerFileReader
    Implements IEnumLayer

    ''' <summary>
    ''' Keys are the LayerFile objects, so their CompareTo sets the order. SortedList.Add throws
    ''' when a key compares equal to an existing one, such as two files with the same rank and name.
    ''' </summary>
    Private msLayerList As SortedList = Nothing

    ''' <summary>
    ''' Enumeration cursor used by Next; it starts at zero.
    ''' </summary>
    Private mIdx As Integer

    Public Sub New()
        'do nothing
    End Sub

    ''' <summary>
    ''' Opens every .lyr in the folder (top level only) into a fresh sorted list. It returns the
    ''' number of files found, and the first file that fails to open or add stops the load.
    ''' </summary>
    Private Function LoadLayerFiles(ByVal sLayerFileFolder As String, ByVal bAddLayersToTop As Boolean) As Integer

        If msLayerList IsNot Nothing AndAlso msLayerList.Count > 0 Then
            ' The list is replaced on the following lines either way, so entries from an earlier
            ' load do not carry over.
            Me.Finalize()
        End If

        Dim sLayerFile As String
        Dim strArray As String() = System.IO.Directory.GetFiles(sLayerFileFolder, "*.lyr")
        msLayerList = New SortedList(strArray.Length)
        For Each sLayerFile In strArray
            Try
                Dim pLayerFile As New LayerFile(sLayerFile, bAddLayersToTop)
                msLayerList.Add(pLayerFile, pLayerFile)
            Catch ex As Exception
                ' Only the file name reaches the message; the caught exception is not attached.
                Throw New ApplicationException(String.Format(My.Resources.sLayerFileAddException, sLayerFile))
            End Try
        Next
        Return strArray.Length
    End Function

    Public Sub AddLayerFilesToMap(ByVal sLayerFileFolder As String, ByVal ipMap As IMap, ByVal bAddLayersToTop As Boolean)
        ' Delegates to the five-argument overload with visible and selectable both True.
        AddLayerFilesToMap(sLayerFileFolder, ipMap, bAddLayersToTop, True, True)
    End Sub

    ''' <summary>
    ''' Variant that can collect standalone layers into one new group layer named sGroupLayerName.
    ''' Composite layers are still added to the map directly.
    ''' </summary>
    Public Sub AddLayerFilesToMap(ByVal sLayerFileFolder As String, ByVal ipMap As IMap, ByVal bAddLayersToTop As Boolean, ByVal bVisible As Boolean, ByVal bSelectable As Boolean, ByVal bAddAsANewGroupLayer As Boolean, ByVal sGroupLayerName As String)
        If Not System.IO.Directory.Exists(sLayerFileFolder) Then
            Throw New ApplicationException(String.Format(My.Resources.sLayerFileAddFilesException, sLayerFileFolder))
        Else
            ' A missing folder throws. A folder with no .lyr files shows a warning and returns
            ' without touching the map.
            If Me.LoadLayerFiles(sLayerFileFolder, bAddLayersToTop) = 0 Then
                MsgBox(String.Format(My.Resources.sLayerFileLoadError, sLayerFileFolder), CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), My.Resources.sLayerFileLoadCaption)
                Exit Sub
            End If
        End If
        ' Holds component names separated by semicolons, starting with one so each name is
        ' enclosed. For example, after a group holding Roads and Rivers it reads ";Roads;Rivers;",
        ' so a standalone Roads matches ";Roads;" and is skipped.
        Dim sLayersAlreadyInMap As New Text.StringBuilder
        sLayersAlreadyInMap.Append(";")
        ' First pass handles composite layers only, so all component names are recorded before any
        ' standalone layer is checked.
        For Each de As DictionaryEntry In msLayerList
            Dim pLayerFile As LayerFile = CType(de.Value, LayerFile)
            If pLayerFile.IsCompositeLayer Then
                ' True adds each layer with AddLayer's default placement; False moves each one to
                ' the bottom of the map.
                If bAddLayersToTop Then         'ESRI's ilayer folder just add is boolean parameter messes this up
                    pLayerFile.InsertToMap(ipMap)
                Else
                    pLayerFile.AppendToMap(ipMap)
                End If
                pLayerFile.SetVisibleAndSelectable(bVisible, bSelectable)
                'add component layer names as these are added to the map - this allows for composite layers to share component layers
                With CType(pLayerFile.Layer, ICompositeLayer)
                    For x As Integer = 0 To .Count - 1
                        sLayersAlreadyInMap.Append(.Layer(x).Name & ";")
                    Next
                End With
            End If
        Next
        ' Second pass: standalone layers whose names are not already recorded go straight into the
        ' map.
        If Not bAddAsANewGroupLayer Then
            For Each de As DictionaryEntry In msLayerList
                Dim pLayerFile As LayerFile = CType(de.Value, LayerFile)
                If Not pLayerFile.IsCompositeLayer Then
                    ' The name match is exact and case-sensitive, so a differently cased name is
                    ' added again.
                    If sLayersAlreadyInMap.ToString.IndexOf(";" & pLayerFile.Name & ";") < 0 Then
                        If bAddLayersToTop Then
                            pLayerFile.InsertToMap(ipMap)
                        Else
                            pLayerFile.AppendToMap(ipMap)
                        End If
                        pLayerFile.SetVisibleAndSelectable(bVisible, bSelectable)
                    End If
                End If
            Next
        Else
            'Add group layer.
            Dim pGroupLayer As IGroupLayer = New GroupLayer
            ' The group is created and added to the map even when no standalone layer qualifies.
            pGroupLayer.Name = sGroupLayerName

            'Add each indiviual layer to group layer.
            Dim pLayer As ILayer
            For Each de As DictionaryEntry In msLayerList
                Dim pLayerFile As LayerFile = CType(de.Value, LayerFile)
                If Not pLayerFile.IsCompositeLayer Then
                    If sLayersAlreadyInMap.ToString.IndexOf(";" & pLayerFile.Name & ";") < 0 Then
                        ' Visibility and selectability are set on each member before it joins the
                        ' group; the group layer itself is not set here.
                        pLayerFile.SetVisibleAndSelectable(bVisible, bSelectable)
                        pGroupLayer.Add(pLayerFile.Layer)
                    End If
                End If
            Next
            pLayer = CType(pGroupLayer, ILayer)
            ' The group goes in with AddLayer's default placement, whatever bAddLayersToTop says.
            ipMap.AddLayer(pLayer)
        End If
    End Sub

    ''' <summary>
    ''' Runs the same two passes as the seven-argument overload, except standalone layers always go
    ''' directly into the map.
    ''' </summary>
    Public Sub AddLayerFilesToMap(ByVal sLayerFileFolder As String, ByVal ipMap As IMap, ByVal bAddLayersToTop As Boolean, ByVal bVisible As Boolean, ByVal bSelectable As Boolean)
        If Not System.IO.Directory.Exists(sLayerFileFolder) Then
            Throw New ApplicationException(String.Format(My.Resources.sLayerFileAddFilesException, sLayerFileFolder))
        Else
            If Me.LoadLayerFiles(sLayerFileFolder, bAddLayersToTop) = 0 Then
                MsgBox(String.Format(My.Resources.sLayerFileLoadError, sLayerFileFolder), CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), My.Resources.sLayerFileLoadCaption)
                Exit Sub
            End If
        End If
        Dim sLayersAlreadyInMap As New Text.StringBuilder
        sLayersAlreadyInMap.Append(";")
        For Each de As DictionaryEntry In msLayerList
            Dim pLayerFile As LayerFile = CType(de.Value, LayerFile)
            If pLayerFile.IsCompositeLayer Then
                If bAddLayersToTop Then         'ESRI's ilayer add is boolean parameter messes this up
                    pLayerFile.InsertToMap(ipMap)
                Else
                    pLayerFile.AppendToMap(ipMap)
                End If
                pLayerFile.SetVisibleAndSelectable(bVisible, bSelectable)
                'add component layer names as these are added to the map - this allows for composite layers to share component layers
                With CType(pLayerFile.Layer, ICompositeLayer)
                    For x As Integer = 0 To .Count - 1
                        sLayersAlreadyInMap.Append(.Layer(x).Name & ";")
                    Next
                End With
            End If
        Next

        For Each de As DictionaryEntry In msLayerList
            Dim pLayerFile As LayerFile = CType(de.Value, LayerFile)
            If Not pLayerFile.IsCompositeLayer Then
                If sLayersAlreadyInMap.ToString.IndexOf(";" & pLayerFile.Name & ";") < 0 Then
                    If bAddLayersToTop Then
                        pLayerFile.InsertToMap(ipMap)
                    Else
                        pLayerFile.AppendToMap(ipMap)
                    End If
                    pLayerFile.SetVisibleAndSelectable(bVisible, bSelectable)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns loaded layers in sorted order, then Nothing once the cursor passes the end. It reads
    ''' the list filled by an earlier AddLayerFilesToMap call.
    ''' </summary>
    Public Function [Next]() As ILayer Implements IEnumLayer.Next
        Dim pLayer As ILayer = Nothing
        If mIdx < msLayerList.Count Then
            pLayer = CType(msLayerList.GetByIndex(mIdx), LayerFile).Layer
            mIdx += 1
        End If
        Return pLayer
    End Function

    Public Sub Reset() Implements IEnumLayer.Reset
        ' Rewinds so the next Next returns the first layer in sorted order.
        mIdx = 0
    End Sub

#Region "Logging"

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

#End Region

End Class ' LayerFileReader

Public Class LayerFileWriter

    Public Sub New()
        'do nothing
    End Sub

    ''' <summary>
    ''' Writes one .lyr per name in lLayers, taking each layer from the map by name. An existing
    ''' folder that holds .lyr files triggers a prompt: Yes deletes them, No keeps them, and Cancel
    ''' aborts. Problems with single layers also prompt, where No or Cancel stops. A final message
    ''' reports how many files were written.
    ''' </summary>
    Public Sub SaveLayersToTheme(ByVal lLayers As ArrayList, ByVal sThemeFolder As String, ByVal ipFocusMap As IMap)
        Dim sLayerName As String
        Dim iDlgResult As MsgBoxResult
        If Not System.IO.Directory.Exists(sThemeFolder) Then
            System.IO.Directory.CreateDirectory(sThemeFolder)
            ' Checked again after creation; if the folder still does not exist, the method throws.
            If Not System.IO.Directory.Exists(sThemeFolder) Then
                Throw New ApplicationException(My.Resources.sLayerFileDirectoryException)
            End If
        ElseIf System.IO.Directory.GetFiles(sThemeFolder, "*.lyr").Length > 0 Then
            'if the theme exists, delete all layer files within it
            iDlgResult = MsgBox(String.Format(My.Resources.sLayerThemeExists, sThemeFolder.Substring(sThemeFolder.LastIndexOf("\") + 1)), _
                                CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, MsgBoxStyle), _
                                My.Resources.sLayerThemeExistsCaption)
            If iDlgResult = MsgBoxResult.Yes Then
                Dim sLayerFile As String
                For Each sLayerFile In System.IO.Directory.GetFiles(sThemeFolder, "*.lyr")
                    Try
                        System.IO.File.Delete(sLayerFile)
                    Catch ex As Exception
                        LogException("Exception deleting file in SaveLayersToTheme:", ex)
                        iDlgResult = MsgBox(String.Format(My.Resources.sLayerFileDeleteError, sLayerFile.Substring(sLayerFile.LastIndexOf("\") + 1)), _
                                            CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, MsgBoxStyle), _
                                            My.Resources.sLayerFileDeleteErrorCaption)
                        ' Yes skips the file that could not be deleted and goes on deleting the
                        ' rest.
                        If iDlgResult = MsgBoxResult.No Or iDlgResult = MsgBoxResult.Cancel Then Exit Sub
                    End Try
                Next
            ElseIf iDlgResult = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Counts only files MakeNew wrote successfully; the final message uses this number.
        Dim iCount As Integer = 0
        Dim sLayerFileName As String
        Dim pFindLayers As New FindFeatureLayersInMap(ipFocusMap)
        ' The String loop variable casts each element, so lLayers must hold names.
        For Each sLayerName In lLayers
            ' A file can still exist here if the user kept old files or a delete failed. Example:
            ' Roads.lyr exists, so Roads_1.lyr is tried, then Roads_2.lyr, and so on.
            If System.IO.File.Exists(sThemeFolder & "\" & sLayerName & ".lyr") Then
                sLayerFileName = ReturnUniqueLayerFileName(sThemeFolder & "\" & sLayerName, 1) & ".lyr"
            Else
                sLayerFileName = sThemeFolder & "\" & sLayerName & ".lyr"
            End If
            Try
                ' A fresh LayerFile per name, so each file gets its own GxLayer.
                Dim pLayerFile As New LayerFile
                Dim pLayer As ILayer = pFindLayers.FindFeatureLayer(sLayerName)
                If pLayer Is Nothing Then
                    iDlgResult = MsgBox(String.Format(My.Resources.sLayerNotFoundError, sLayerName), _
                                        CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, MsgBoxStyle), _
                                        My.Resources.sLayerNotFoundErrorCaption)
                    ' Yes skips the missing layer and continues with the next name.
                    If iDlgResult = MsgBoxResult.No Or iDlgResult = MsgBoxResult.Cancel Then Exit Sub
                Else
                    Try
                        pLayerFile.MakeNew(pLayer, sLayerFileName)
                        iCount += 1
                    Catch ex As Exception
                        LogException("Exception making layer file in SaveLayersToTheme:", ex)
                        iDlgResult = MsgBox(String.Format(My.Resources.sLayerFileMakeError, sLayerName), _
                                            CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, MsgBoxStyle), _
                                            My.Resources.sLayerFileMakeErrorCaption)
                        If iDlgResult = MsgBoxResult.No Or iDlgResult = MsgBoxResult.Cancel Then Exit Sub
                    End Try
                End If
            Catch ex As Exception
                ' Wraps errors raised outside MakeNew, such as a failure during the layer lookup.
                Throw New ApplicationException("Exception in SaveLayersToTheme:", ex)
            End Try
        Next
        If iCount = 0 Then
            MsgBox(My.Resources.sLayerFileSaveError, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBoxStyle), My.Resources.sLayerFileSaveCaption)
        Else
            MsgBox(String.Format(My.Resources.sLayerFileSave, iCount.ToString), CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBoxStyle), My.Resources.sLayerFileSaveCaption)
        End If
    End Sub

    ''' <summary>
    ''' Appends _idx and recurses with idx + 1 until no such file exists. The result has no
    ''' extension, and the caller adds .lyr.
    ''' </summary>
    Private Function ReturnUniqueLayerFileName(ByVal sName As String, ByVal idx As Integer) As String
        Dim sResult As String = sName & "_" & CType(idx, String)
        If System.IO.File.Exists(sResult & ".lyr") Then sResult = ReturnUniqueLayerFileName(sName, (idx + 1))
        Return sResult
    End Function

#Region "Logging"

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

#End Region

End Class ' LayerFileWriter


''' <summary>
''' Provides high-level methods for working with the layers of a map.
''' </summary>
Public Class ManageLayersInMap
    Inherits BaseMap


#Region "Constructors"

    Public Sub New(ByVal ipMap As IMap)
        MyBase.New(ipMap)
    End Sub

    Public Sub New(ByVal ipApp As IApplication, ByVal sMapName As String)
        MyBase.New(ipApp, sMapName)
    End Sub

#End Region

    ''' <summary>
    ''' Returns the first map layer that matches the passed name
    ''' </summary>
    ''' <param name="sLayerName">feature class name or layer name</param>
    Public Function FindLayer(ByVal sLayerName As String) As ILayer

        Dim pResultCollection As New MapLayerCollection(mipMap, False)
        ' Returns the first matching layer only when the collection reports a match; otherwise it
        ' returns Nothing.
        If pResultCollection.Contains(sLayerName) Then
            Return pResultCollection.GetFirstLayer(sLayerName)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the IFeatureLayer that matches the passed featureclass name, or layer name
    ''' </summary>
    ''' <param name="sAliasName">layer name or feature class name</param>
    ''' <returns>a featurelayer object</returns>
    ''' <remarks>The first layer found that matches the string provided will be returned</remarks>
    Public Function FindFeatureLayer(ByVal sAliasName As String) As IFeatureLayer

        Dim pResultCollection As New MapFeatureLayerCollection(mipMap)

        ' The feature class name is tried before the layer name, so a layer whose feature class is
        ' named sAliasName wins over a different layer that merely has that display name.
        Dim pFLayer As IFeatureLayer = pResultCollection.GetFirstLayerByFeatureClassName(sAliasName)
        If pFLayer Is Nothing Then
            pFLayer = pResultCollection.GetFirstLayer(sAliasName)
        End If

        Return pFLayer
    End Function

    Public Function GetFirstFeatureLayer() As IFeatureLayer

        ' Index 0 of a freshly built collection of the map's feature layers.
        Return (New MapFeatureLayerCollection(mipMap)).Item(0)
    End Function

    Public Function GetListOfFeatureLayerNames() As IList

        Dim pFeatureLayers As New MapFeatureLayerCollection(mipMap)
        Dim pList As New ArrayList
        ' Each entry contributes its ToString text, so the list holds whatever text the
        ' collection's items produce.
        For Each pLayer As Object In pFeatureLayers.GetLayers()
            pList.Add(pLayer.ToString)
        Next
        Return pList

    End Function

    Public Sub TurnLayersOn()
        SetLayerVisibility(True)
    End Sub

    Public Sub TurnLayersOff()
        SetLayerVisibility(False)
    End Sub

    Public Sub SetLayerVisibility(ByVal bVisibility As Boolean)

        ' The For Each casts every collection item to BaseLayer before setting its visibility.
        For Each layer As BaseLayer In New MapLayerCollection(mipMap, False).GetLayers()
            layer.Visible = bVisibility
        Next
    End Sub

    Public Function AnyLayerSelectable() As Boolean

        Dim pFeatureLayers As New MapFeatureLayerCollection(mipMap)
        ' Stops at the first selectable feature layer; no feature layers, or none selectable,
        ' gives False.
        For Each player As FeatureLayerHelper In pFeatureLayers.GetLayers()
            If player.FeatureLayer.Selectable Then
                Return True
            End If
        Next
        Return False
    End Function

End Class ' ManageLayersInMap
