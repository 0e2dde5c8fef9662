Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Carto

''' <summary>
''' Collects LabelClass definitions and applies them, in the order added, to one layer's
''' annotation properties.
''' </summary>
Public Class Labeler

#Region " Private Variables"

    ''' <summary>
    ''' Untyped list. An item that is not a LabelClass fails the assignment in the loop and is
    ''' skipped by its catch.
    ''' </summary>
    Protected _LabelClassCollection As ArrayList

#End Region
#Region " Constructor "

    Public Sub New()
        _LabelClassCollection = New ArrayList
    End Sub

#End Region

    ''' <summary>
    ''' Create labels based on the LabelClass instances stored in collection _LabelClassCollection
    ''' </summary>
    ''' <param name="pFeatureLayer">Specifies the feature layer (normally shape type polygon or point) that will be labeled.</param>
    Public Sub Createlabels(ByVal pFeatureLayer As IFeatureLayer)
        ' With no label classes the method returns without checking or changing the layer.
        Dim pLabelClassEnum As IEnumerator
        Dim pLabelClass As LabelClass
        Dim pAnnoLayerProps As IAnnotateLayerProperties = Nothing
        Dim pAnnoEngLbl As ILabelEngineLayerProperties
        Dim pAnnoLyrPropColl As IAnnotateLayerPropertiesCollection
        Dim pAnnoMapProps As IAnnotateMapProperties
        Dim pMap As IMap = Nothing

        ' labeling is done against a specific Feature layer
        ' its expected that there is only one geographic feature layer in a map
        ' so we need to retrieve the map that is being used
        ' We expect the point layer and the feature layers to be within the same map

        If _LabelClassCollection.Count >= 1 Then


            Dim pOverposter As IMapOverposter
            Dim pGeoFeatLyr As IGeoFeatureLayer

            Try
                ' A layer without IGeoFeatureLayer fails this implicit cast and is reported
                ' with the resource message. A Nothing layer passes here and fails at
                ' AnnotationProperties instead.
                pGeoFeatLyr = pFeatureLayer
            Catch ex As InvalidCastException
                Throw New ApplicationException(String.Format(My.Resources.sLabelCastError, ex.Message))
            End Try


            ' Define the annotation layer properties we wish to use.
            ' First obtain the annotation layer properties collection from the georaphic layer.
            Try
                pAnnoLyrPropColl = pGeoFeatLyr.AnnotationProperties
            Catch ex As Exception
                Throw New System.ApplicationException(String.Format(My.Resources.sLabelAccessError, ex.Message))
            End Try

            pLabelClassEnum = _LabelClassCollection.GetEnumerator
            While pLabelClassEnum.MoveNext
                ' Any failure inside one class skips it silently. Properties already written
                ' to item 0 for a default class stay written.
                Try
                    pLabelClass = pLabelClassEnum.Current
                    ' The map comes from the first class whose MapToLabel succeeds. If none
                    ' does, pMap stays Nothing and the final labeling step throws.
                    If IsNothing(pMap) Then pMap = pLabelClass.MapToLabel
                    ' Create an IAnnotateLayerProperties interface reference for storing our label definitions.
                    ' For a new label definition, create a Feature Engine Annotation Layer.
                    If pLabelClass.IsDefault Then
                        ' A default class edits the existing first label class in place and
                        ' keeps its class name. Two default classes both write to it, and the
                        ' later one wins.
                        pAnnoLyrPropColl.QueryItem(0, pAnnoLayerProps, Nothing, Nothing)
                    Else
                        pAnnoEngLbl = New LabelEngineLayerProperties
                        pAnnoLayerProps = pAnnoEngLbl
                        pAnnoLayerProps.Class = pLabelClass.Class
                    End If
                    pAnnoLayerProps.WhereClause = pLabelClass.WhereClause
                    pAnnoLayerProps.AnnotationMinimumScale = pLabelClass.AnnotationMinimumScale
                    pAnnoLayerProps.AnnotationMaximumScale = pLabelClass.AnnotationMaximumScale
                    ' A layer set on the class wins over the layer passed in. IIf evaluates
                    ' both arguments.
                    pAnnoLayerProps.FeatureLayer = IIf(Not IsNothing(pLabelClass.FeatureLayer), pLabelClass.FeatureLayer, pGeoFeatLyr)
                    pAnnoLayerProps.DisplayAnnotation = pLabelClass.DisplayAnnotation
                    pAnnoLayerProps.LabelWhichFeatures = pLabelClass.LabelWhichFeatures
                    ' Cast for the label engine properties since we want to work with the feature layer label engine.
                    pAnnoEngLbl = pAnnoLayerProps
                    ' Reached only when the cast above succeeds. For a default class, item 0
                    ' must also be label engine properties or the class is skipped.
                    pAnnoEngLbl.ExpressionParser = pLabelClass.ExpressionParser
                    pAnnoEngLbl.IsExpressionSimple = pLabelClass.IsExpressionSimple
                    pAnnoEngLbl.Expression = pLabelClass.Expression
                    pAnnoEngLbl.Offset = pLabelClass.Offset
                    ' Add a text symbol to the label properties.
                    Try
                        ' Without a symbol the existing one is kept. A rejected symbol is
                        ' ignored and the rest of the class still applies.
                        If Not IsNothing(pLabelClass.Symbol) Then pAnnoEngLbl.Symbol = pLabelClass.Symbol
                    Catch ex As Exception
                        ' do nothing
                    End Try

                    If Not pLabelClass.IsDefault Then
                        ' Only new definitions are added; the default one is already in the
                        ' collection.
                        pAnnoLyrPropColl.Add(pAnnoLayerProps) ' add this label info
                    End If
                Catch ex As Exception
                    ' do nothing
                End Try
            End While

            Try

                ' Annotation display is switched on even when every class was skipped.
                pGeoFeatLyr.DisplayAnnotation = True

                With pMap

                    Dim pAnnoMap2 As IAnnotateMap2
                    pAnnoMap2 = .AnnotationEngine
                    pAnnoMapProps = New AnnotateMapProperties
                    pAnnoMapProps.AnnotateLayerPropertiesCollection = pAnnoLyrPropColl
                    pOverposter = pMap
                    ' Relabels the whole map with its own overposter properties; no cancel
                    ' tracker is passed.
                    pAnnoMap2.Label(pOverposter.OverposterProperties, pAnnoMapProps, pMap, Nothing)

                End With

            Catch ex As Exception
                Throw New ApplicationException(String.Format(My.Resources.sLabelConfigureError, ex.Message))
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Adds a <c>LabelClass</c> object instance to the collection.
    ''' </summary>
    ''' <param name="oLabelClass">Label class object to be added to collection.</param>
    Public Sub AddLabelClass(ByVal oLabelClass As LabelClass)
        _LabelClassCollection.Add(oLabelClass)
    End Sub


End Class
