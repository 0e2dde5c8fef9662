' Holds one label definition for a feature layer: where clause, scale range, expression, parser,
' offset and text symbol. Labeler copies these values into ArcGIS label engine layer properties.
' Instances built with the application constructor also cache the document and active view, and
' MapToLabel reads the focus map from them. The default-class flag renames the class to a resource
' string. ToString, GetHashCode and CompareTo all key on that class name.
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry


''' <summary>
''' Part of a set of classes used to construct the filters needed to assign layer properties in Labeler class.
''' </summary>
<Serializable()> Public Class LabelClass
    Implements IComparable
#Region " Private Variables"
    Protected _Where As String = ""
    ''' <summary>
    ''' Labeler passes the minimum and maximum scales unchanged to the annotation properties, and no
    ''' range check is made here.
    ''' </summary>
    Protected _MaxScale As Double
    Protected _MinScale As Double
    Protected _Class As String = ""
    Protected _Exp As String
    Protected _Simp As Boolean
    ''' <summary>
    ''' This field and the other ArcGIS interface fields are marked NonSerialized, so only the plain
    ''' values travel with a serialized instance. The layer, symbol, envelope, application objects
    ''' and parser must be set again afterwards.
    ''' </summary>
    <NonSerialized()> Protected _FeatLyr As IFeatureLayer
    Protected _DispAnno As Boolean
    <NonSerialized()> Protected _App As IApplication
    <NonSerialized()> Protected _MxDoc As IMxDocument
    <NonSerialized()> Protected _ActVw As IActiveView
    <NonSerialized()> Protected _TxtSym As ITextSymbol
    Protected _IsDefaultClass As Boolean = False
    <NonSerialized()> Protected _pEnv As IEnvelope
    Protected _OffSet As Double
    <NonSerialized()> Protected _whichfeats As esriLabelWhichFeatures = esriLabelWhichFeatures.esriAllFeatures
    <NonSerialized()> Protected _AnnoExpressionEngine As IAnnotationExpressionEngine

#End Region
#Region " Constructor "
    Public Sub New()
        ' Default constructor.
    End Sub

    ''' <summary>
    ''' Only this constructor fills _MxDoc, which MapToLabel dereferences, so an instance from the
    ''' parameterless constructor has no map to give.
    ''' </summary>
    Public Sub New(ByVal pApp As IApplication)
        _App = pApp
        _MxDoc = _App.Document
        _ActVw = _MxDoc.ActiveView
    End Sub

#End Region
#Region " Properties "

    Public ReadOnly Property MapToLabel() As IMap
        Get
            Return _MxDoc.FocusMap
        End Get
    End Property

    Public Property IsDefault() As Boolean
        Get
            ' Reading the flag also rewrites _Class. A name set through Class on a default
            ' instance is therefore replaced by the resource name the next time IsDefault is read.
            If _IsDefaultClass Then _Class = My.Resources.sLabelDefault
            Return _IsDefaultClass
        End Get
        Set(ByVal Value As Boolean)
            _IsDefaultClass = Value
            If _IsDefaultClass Then _Class = My.Resources.sLabelDefault
        End Set
    End Property

    Public Property AnnotationMaximumScale() As Double
        Get
            Return _MaxScale
        End Get
        Set(ByVal Value As Double)
            _MaxScale = Value
        End Set
    End Property
    Public Property AnnotationMinimumScale() As Double
        Get
            Return _MinScale
        End Get
        Set(ByVal Value As Double)
            _MinScale = Value
        End Set
    End Property
    Public Property [Class]() As String
        Get
            Return _Class
        End Get
        Set(ByVal Value As String)
            _Class = Value
        End Set
    End Property
    Public Property DisplayAnnotation() As Boolean
        Get
            Return _DispAnno
        End Get
        Set(ByVal Value As Boolean)
            _DispAnno = Value
        End Set
    End Property
    Public Property FeatureLayer() As IFeatureLayer
        Get
            Return _FeatLyr
        End Get
        Set(ByVal Value As IFeatureLayer)
            _FeatLyr = Value
        End Set
    End Property
    Public Property LabelWhichFeatures() As esriLabelWhichFeatures
        Get
            Return _whichfeats
        End Get
        Set(ByVal value As esriLabelWhichFeatures)
            _whichfeats = value
        End Set
    End Property
    Public Property WhereClause() As String
        Get
            Return _Where
        End Get
        Set(ByVal value As String)
            _Where = value
        End Set
    End Property
    Public Property Expression() As String
        Get
            Return _Exp
        End Get
        Set(ByVal Value As String)
            _Exp = Value
        End Set
    End Property
    Public Property ExpressionParser() As IAnnotationExpressionEngine
        Get
            ' Created lazily: the first read with no assigned parser supplies a VBScript
            ' annotation engine and keeps it for later reads.
            If IsNothing(_AnnoExpressionEngine) Then _AnnoExpressionEngine = New AnnotationVBScriptEngine
            Return _AnnoExpressionEngine
        End Get
        Set(ByVal Value As IAnnotationExpressionEngine)
            _AnnoExpressionEngine = Value
        End Set

    End Property
    Public Property IsExpressionSimple() As Boolean
        Get
            Return _Simp
        End Get
        Set(ByVal Value As Boolean)
            _Simp = Value
        End Set
    End Property
    Public Property Offset() As Double
        Get
            Return _OffSet
        End Get
        Set(ByVal Value As Double)
            _OffSet = Value
        End Set
    End Property
    Public Property Symbol() As ITextSymbol
        Get
            Return _TxtSym
        End Get
        Set(ByVal Value As ITextSymbol)
            _TxtSym = Value
        End Set
    End Property

#End Region
#Region " Overrides "

    Public Overrides Function ToString() As String
        Try
            Return _Class
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Overrides Function GetHashCode() As Integer
        Try
            ' Hashes the class name. If _Class is Nothing, the call fails inside the Try and the
            ' function falls through, returning 0.
            Return ToString.GetHashCode
        Catch ex As Exception
            ' do nothing
        End Try
    End Function

    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Only strings are comparable. Both sides are trimmed and lower-cased, so a class named
        ' "Roads" compared with " roads " gives 0. Any other argument type, including another
        ' LabelClass, throws ArgumentException.
        If TypeOf (obj) Is String Then
            Return ToString.Trim.ToLower.CompareTo(CStr(obj).Trim.ToLower)
        Else
            Throw New System.ArgumentException("Invalid argument. Unsupported type for CompareTo")
        End If
    End Function

#End Region

End Class
