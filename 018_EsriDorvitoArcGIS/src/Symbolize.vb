' Wraps an ArcObjects geometry in a graphic element with a simple symbol, so the geometry can be
' drawn with a chosen color and size. The base class picks the element and symbol by geometry
' type. Points become marker elements, polylines become line elements and polygons become polygon
' elements. Single segments, paths, geometry bags and envelopes are first reshaped into a polyline
' or polygon and passed back through the same method. The built element is kept in one protected
' field that every property reads and edits in place. The derived polygon class sets its outline
' and fill fields before symbolizing, which is why the base offers a constructor that skips
' symbolization.
Imports System
Imports Esri.Dorvito.Common.Logging
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.esriSystem

'缺省的符号化类,只处理Point、Line和Polygon
Public Class ElementSymbolizer
    ''' <summary>
    ''' Holds the element built by the last SymbolizeElement call; each call replaces it, and all
    ''' properties read or edit this one element.
    ''' </summary>
    Protected mipGeomElement As IElement = Nothing
    Protected mColor As ESRI.ArcGIS.Display.IColor
    ''' <summary>
    ''' Negative means no size was given. SymbolizeElement swaps any value of zero or less for the
    ''' matching default and stores it here, so after a point is symbolized with no size this holds
    ''' 10.
    ''' </summary>
    Protected mSymSize As Double = -1
    ''' <summary>
    ''' These defaults are shared and writable, so changing one affects only symbolizers built or
    ''' symbolized afterwards, not elements already made.
    ''' </summary>
    Public Shared DefaultLineWidth As Double = 2
    Public Shared DefaultMarkerSize As Double = 10
    Public Shared DefaultColor As IColor = BasicColors.DefaultColor
    Public Shared DefaultLineColor As IColor = BasicColors.DefaultColor
    Public Shared DefaultFillColor As IColor = BasicColors.DefaultColor

    ''' <summary>
    ''' Symbolizes at once with the default color and, since mSymSize is still -1, the default size
    ''' for the geometry type.
    ''' </summary>
    Public Sub New(ByVal ipGeom As IGeometry)
        mColor = DefaultColor
        SymbolizeElement(ipGeom)
    End Sub
    ''' <summary>
    ''' Lets a derived class set its own fields first and then call SymbolizeElement itself; calling
    ''' the overridable method from here would run the override before those fields are set.
    ''' </summary>
    Protected Sub New(ByVal ipGeom As IGeometry, ByVal bSymbolizeElem As Boolean)
        mColor = DefaultColor
        If bSymbolizeElem Then
            SymbolizeElement(ipGeom)
        End If
    End Sub
    ''' <summary>
    ''' A SymSize of zero or less falls back to the default for the geometry type, so 0 on a
    ''' polyline gives width 2.
    ''' </summary>
    Public Sub New(ByVal ipGeom As IGeometry, ByVal ipColor As IColor, ByVal SymSize As Double)
        mSymSize = SymSize
        mColor = ipColor
        SymbolizeElement(ipGeom)
    End Sub


    Public ReadOnly Property Element() As IElement
        Get
            Return mipGeomElement
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing rather than throwing when no element has been built.
    ''' </summary>
    Public ReadOnly Property ElementGeometry() As IGeometry
        Get
            Dim res As IGeometry = Nothing
            If Not (mipGeomElement Is Nothing) Then
                res = mipGeomElement.Geometry
            End If
            Return res
        End Get
    End Property
    ''' <summary>
    ''' The element's interface is chosen from its geometry type, matching how SymbolizeElement
    ''' created it; other geometry types give Nothing.
    ''' </summary>
    Public Overridable Property ElementSymbol() As ISymbol
        Get
            Dim res As ISymbol
            If mipGeomElement Is Nothing Then
                res = Nothing
            Else
                Select Case mipGeomElement.Geometry.GeometryType
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint
                        res = CType(CType(mipGeomElement, IMarkerElement).Symbol, ISymbol)
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolyline
                        res = CType(CType(mipGeomElement, ILineElement).Symbol, ISymbol)
                    Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon
                        res = CType(CType(mipGeomElement, IFillShapeElement).Symbol, ISymbol)
                    Case Else
                        res = Nothing
                End Select
            End If
            Return res
        End Get

        Set(ByVal value As ISymbol)
            ' With no element the assignment is ignored, and for geometry types outside the three
            ' cases nothing changes.
            If Not mipGeomElement Is Nothing Then
                Try
                    ' A symbol of the wrong kind for the element, such as a line symbol on a
                    ' marker element, fails the CType cast; the error is logged and then rethrown
                    ' to the caller.
                    Select Case mipGeomElement.Geometry.GeometryType
                        Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint
                            Dim lSymbol As IMarkerSymbol = CType(value, IMarkerSymbol)
                            CType(mipGeomElement, IMarkerElement).Symbol = lSymbol
                        Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolyline
                            Dim lSymbol As ILineSymbol = CType(value, ILineSymbol)
                            CType(mipGeomElement, ILineElement).Symbol = lSymbol
                        Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon
                            Dim lSymbol As IFillSymbol = CType(value, IFillSymbol)
                            CType(mipGeomElement, IFillShapeElement).Symbol = lSymbol
                    End Select
                Catch ex As Exception
                    LogException("Invalid symbol type:", ex)
                    Throw
                End Try
            End If
        End Set
    End Property
    ''' <summary>
    ''' Hands out a clone so a caller can alter the symbol without changing the one on the element.
    ''' </summary>
    Public Overridable ReadOnly Property ElementSymbolCopy() As ISymbol
        Get
            If mipGeomElement Is Nothing Then
                Return Nothing
            End If
            Return CType(CType(ElementSymbol, IClone).Clone, ISymbol)
        End Get
    End Property

    Protected Overridable Sub SymbolizeElement(ByVal ipGeom As IGeometry)
        ' Points, polylines and polygons get an element directly; the other handled types are
        ' reshaped and passed back through this method, so each ends in one of those three cases.
        Select Case ipGeom.GeometryType
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint
                Dim LMarkSym As ISimpleMarkerSymbol = New SimpleMarkerSymbol
                LMarkSym.Color = mColor
                ' The size is fixed on the first pass and stored, so a later call on the same
                ' object reuses it instead of the default.
                If mSymSize <= 0 Then
                    mSymSize = DefaultMarkerSize
                End If
                LMarkSym.Size = mSymSize
                mipGeomElement = Nothing
                mipGeomElement = New MarkerElement
                mipGeomElement.Geometry = ipGeom

                CType(mipGeomElement, IMarkerElement).Symbol = LMarkSym
            ' A single arc becomes a one-segment polyline, so it is drawn as a line element.
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryCircularArc
                Try
                    Dim pCurve As ISegmentCollection = New Polyline
                    pCurve.AddSegment(CType(ipGeom, ISegment), Type.Missing, Type.Missing)
                    SymbolizeElement(CType(pCurve, IGeometry))
                Catch ex As Exception
                    LogException("SymbolizeElement: Can't convert esriGeometryCircularArc to Polyline:", ex)
                    Throw
                End Try
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryLine
                Try
                    Dim pCurve As ISegmentCollection = New Polyline
                    pCurve.AddSegment(CType(ipGeom, ISegment), Type.Missing, Type.Missing)
                    SymbolizeElement(CType(pCurve, IGeometry))
                Catch ex As Exception
                    LogException("SymbolizeElement: Can't convert esriGeometryLine to Polyline:", ex)
                    Throw
                End Try
            ' Every segment of the path is copied in order into a new polyline; a path of three
            ' segments copies indices 0 to 2, and an empty path leaves the polyline empty.
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPath
                Try
                    Dim pPath As ISegmentCollection = CType(ipGeom, ISegmentCollection)
                    Dim pCurve As ISegmentCollection = New Polyline
                    Dim n As Integer
                    Dim nMax As Integer
                    n = 0
                    nMax = pPath.SegmentCount - 1
                    For n = 0 To nMax
                        pCurve.AddSegment(pPath.Segment(n), Type.Missing, Type.Missing)
                    Next
                    SymbolizeElement(CType(pCurve, IGeometry))
                Catch ex As Exception
                    LogException("SymbolizeElement: Can't convert esriGeometryPath to Polyline:", ex)
                    Throw
                End Try
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolyline
                Dim LLineSym As ISimpleLineSymbol = New SimpleLineSymbol
                LLineSym.Color = mColor
                LLineSym.Style = esriSimpleLineStyle.esriSLSSolid
                ' For lines the stored size is the stroke width, defaulting to DefaultLineWidth.
                If mSymSize <= 0 Then
                    mSymSize = DefaultLineWidth
                End If
                LLineSym.Width = mSymSize

                mipGeomElement = Nothing
                mipGeomElement = New LineElement
                mipGeomElement.Geometry = ipGeom

                CType(mipGeomElement, ILineElement).Symbol = LLineSym

            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPolygon
                Dim LFillSym As ISimpleFillSymbol = New SimpleFillSymbol
                LFillSym.Color = mColor
                ' For polygons the size sets only the outline width, and the fill takes mColor.
                If mSymSize <= 0 Then
                    mSymSize = DefaultLineWidth
                End If
                ' The outline is read, changed and assigned back so the fill symbol carries the
                ' new width.
                Dim pOutline As ILineSymbol = LFillSym.Outline
                pOutline.Width = mSymSize
                LFillSym.Outline = pOutline

                mipGeomElement = Nothing
                mipGeomElement = New PolygonElement
                mipGeomElement.Geometry = ipGeom

                CType(mipGeomElement, IFillShapeElement).Symbol = LFillSym
            ' The bag's members are unioned into one polygon, so it is drawn as a single polygon
            ' element; the bag must cast to IEnumGeometry or the error is logged and rethrown.
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryBag
                Dim lPgon As ISegmentCollection = New Polygon
                Dim tops As ITopologicalOperator = CType(lPgon, ITopologicalOperator)
                Try
                    tops.ConstructUnion(CType(ipGeom, IEnumGeometry))
                    SymbolizeElement(CType(lPgon, IGeometry))
                Catch ex As Exception
                    LogException("SymbolizeElement: Can't convert esriGeometryBag to Polyline:", ex)
                    Throw
                End Try

            ' The envelope becomes a four-sided polygon with the same extent and is drawn like any
            ' other polygon.
            Case ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryEnvelope
                Dim pPoly As ISegmentCollection = New Polygon
                pPoly.SetRectangle(CType(ipGeom, IEnvelope))
                SymbolizeElement(CType(pPoly, IGeometry))
            ' Any other geometry type, such as a multipoint, is rejected with an ArgumentException
            ' whose message includes the type.
            Case Else
                Throw New ArgumentException(String.Format(My.Resources.sSymbolizeError, ipGeom.GeometryType))
        End Select
    End Sub

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    ''' <summary>
    ''' Both logging helpers forward to the shared default logger and are overridable so a subclass
    ''' can send messages elsewhere.
    ''' </summary>
    Protected Overridable Sub LogException(ByVal sMsg As String, _
             ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
''' <summary>
''' Draws a geometry as a polygon element with separately set outline color, outline width, fill
''' color and fill style, and can switch to a hollow fill.
''' </summary>
Public Class SymbolizePolygonElement
    Inherits ElementSymbolizer
    ''' <summary>
    ''' The fill style to restore when transparency is turned off.
    ''' </summary>
    Protected mFillStyle As ESRI.ArcGIS.Display.esriSimpleFillStyle
    Protected mOutlineColor As IColor
    Protected mbIsTransparent As Boolean = False
    Public Shared DefaultFillStyle As ESRI.ArcGIS.Display.esriSimpleFillStyle = _
        ESRI.ArcGIS.Display.esriSimpleFillStyle.esriSFSSolid
    Public Sub New(ByVal ipGeom As IGeometry)
        ' Symbolization is skipped in the base constructor so the outline and fill fields below
        ' are set before this class's SymbolizeElement runs.
        MyBase.New(ipGeom, False)
        mSymSize = DefaultLineWidth
        mOutlineColor = DefaultLineColor
        mColor = DefaultFillColor
        mFillStyle = DefaultFillStyle
        SymbolizeElement(ipGeom)
    End Sub

    Public Sub New(ByVal ipGeom As IGeometry, _
            ByVal OutlineColor As IColor, _
            ByVal OutlineWidth As Double, _
            ByVal FillColor As IColor, _
            ByVal FillStyle As ESRI.ArcGIS.Display.esriSimpleFillStyle, _
            ByVal bIsTransparent As Boolean)
        MyBase.New(ipGeom, False)
        mbIsTransparent = bIsTransparent
        ' An OutlineWidth of zero or less falls back to DefaultLineWidth when the symbol is built.
        mSymSize = OutlineWidth
        mOutlineColor = OutlineColor
        mColor = FillColor
        mFillStyle = FillStyle
        SymbolizeElement(ipGeom)
    End Sub

    Public Overloads Property OutlineColor() As IColor
        Get
            Return mOutlineColor
        End Get
        Set(ByVal value As IColor)
            ' Expects the element to still carry an ISimpleFillSymbol; if ElementSymbol was set to
            ' another fill symbol type, the cast throws.
            Dim ipFillShapeElem As IFillShapeElement = CType(mipGeomElement, IFillShapeElement)
            Dim lFillSym As ISimpleFillSymbol = CType(ipFillShapeElem.Symbol, ISimpleFillSymbol)
            ' Only the outline color changes; the outline and symbol are assigned back so fill
            ' color, style and width stay as they were.
            Dim pOutline As ILineSymbol = lFillSym.Outline
            pOutline.Color = value
            mOutlineColor = value
            lFillSym.Outline = pOutline
            ipFillShapeElem.Symbol = lFillSym
        End Set
    End Property
    ''' <summary>
    ''' Make transparent by changing the Fill Style
    ''' </summary>
    Public Overloads Property IsTransparent() As Boolean
        Get
            Return mbIsTransparent
        End Get
        Set(ByVal value As Boolean)
            Dim ipFillShapeElem As IFillShapeElement = CType(mipGeomElement, IFillShapeElement)
            Dim lFillSym As ISimpleFillSymbol = CType(ipFillShapeElem.Symbol, ISimpleFillSymbol)
            ' Transparency switches the style to esriSFSNull and turning it off restores
            ' mFillStyle; with a cross-hatch fill, true gives a hollow fill and false brings the
            ' cross-hatch back.
            If value = True Then
                lFillSym.Style = ESRI.ArcGIS.Display.esriSimpleFillStyle.esriSFSNull
            Else
                lFillSym.Style = mFillStyle
            End If
            mbIsTransparent = value
            ipFillShapeElem.Symbol = lFillSym
        End Set
    End Property

    ''' <summary>
    ''' Unlike the base version there is no dispatch on geometry type here; the geometry given is
    ''' placed on a PolygonElement as it is.
    ''' </summary>
    Protected Overrides Sub SymbolizeElement(ByVal ipGeom As IGeometry)
        'Create outline
        Dim pOutline As ISimpleLineSymbol = New SimpleLineSymbol
        pOutline.Color = mOutlineColor
        pOutline.Style = ESRI.ArcGIS.Display.esriSimpleLineStyle.esriSLSSolid
        If mSymSize <= 0 Then
            mSymSize = DefaultLineWidth
        End If
        pOutline.Width = mSymSize
        'Create symbol
        Dim LFillSym As ISimpleFillSymbol = New SimpleFillSymbol
        LFillSym.Color = mColor
        If LFillSym.Style <> mFillStyle Then
            LFillSym.Style = mFillStyle
        End If
        ' Transparency takes precedence over the chosen fill style, while mFillStyle keeps that
        ' style for IsTransparent to restore.
        If mbIsTransparent = True Then
            LFillSym.Style = ESRI.ArcGIS.Display.esriSimpleFillStyle.esriSFSNull
        End If
        LFillSym.Outline = pOutline
        mipGeomElement = New PolygonElement
        mipGeomElement.Geometry = ipGeom
        'Apply symbol to element
        CType(mipGeomElement, IFillShapeElement).Symbol = LFillSym
    End Sub

End Class
