Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geometry


''' <summary>
''' Given an IGeometry this class will display the passed geometry with a flashing effect
''' on a screen display. 
''' </summary>
Public Class FlashGeometry

    ''' <summary>
    ''' Shared and writable. Changing it affects later constructors and the fallback Flash uses
    ''' for a non-positive interval.
    ''' </summary>
    Public Shared DefaultFlashInterval As Integer = 100
    ''' <summary>
    ''' Blocks the calling thread. One Flash call holds it for one interval, 100 ms by default.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> Public Shared Sub Sleep(ByVal dwMilliseconds As Integer)
    End Sub

    'All constructors are implemented in terms of the most
    'flexible constructor: FlashGeometry(ElementSymbolizer, Interval)

    Private mipGeom As IGeometry
    Protected mFlashInterval As Integer
    Protected mpSymElem As ElementSymbolizer

    ''' <summary>
    ''' Initializes the class object with the passed parameters.
    ''' Flash interval is default to 100 milliseconds.
    ''' </summary>
    ''' <param name="ipGeom">IGeometry type</param>
    Public Sub New(ByVal ipGeom As IGeometry)
        ' The default is read at construction time. A later change to DefaultFlashInterval
        ' does not reach this instance unless its interval is zero or negative.
        MyClass.New(New ElementSymbolizer(ipGeom), DefaultFlashInterval)
    End Sub

    ''' <summary>
    ''' Initializes the class object with the passed parameters.
    ''' </summary>
    ''' <param name="ipGeom">IGeometry type</param>
    ''' <param name="FlashInterval">Flash Interval is specifed in this param</param>
    Public Sub New(ByVal ipGeom As IGeometry, ByVal FlashInterval As Integer)
        MyClass.New(New ElementSymbolizer(ipGeom), FlashInterval)
    End Sub

    ''' <summary>
    ''' Initializes the class object with the passed parameters.
    ''' Flash interval is default to 100 milliseconds.
    ''' </summary>
    ''' <param name="pSymElem">Element symbolizer object</param>
    Public Sub New(ByVal pSymElem As ElementSymbolizer)
        MyClass.New(pSymElem, DefaultFlashInterval)
    End Sub

    ''' <summary>
    '''  Initializes the class object with the passed parameters.
    ''' </summary>
    ''' <param name="pSymElem">Element symbolizer object</param>
    ''' <param name="FlashInterval">Flash interval is specified in this param</param>
    Public Sub New(ByVal pSymElem As ElementSymbolizer, ByVal FlashInterval As Integer)
        mpSymElem = pSymElem
        mFlashInterval = FlashInterval
    End Sub


    ''' <summary>
    ''' Gets or sets the flash interval in milliseconds.  This is the interval
    ''' between each flash being on or off.
    ''' </summary>
    Public Property FlashIntervalInMillisecs() As Integer
        Get
            Return mFlashInterval
        End Get
        Set(ByVal Value As Integer)
            mFlashInterval = Value
        End Set
    End Property


    ''' <summary>
    ''' Call this function to flash the geometry specified in an element symbolizer object.
    ''' </summary>
    ''' <param name="ipDisplay">The display object to draw the flash geometry to.</param>
    Public Sub Flash(ByVal ipDisplay As IScreenDisplay)

        Dim ipGeom As IGeometry

        ' A missing or empty geometry returns before the display is touched. A non-positive
        ' interval is then replaced by the default permanently, not just for this call.
        ipGeom = mpSymElem.ElementGeometry
        If ipGeom Is Nothing Then Exit Sub
        If ipGeom.IsEmpty Then Exit Sub

        'Ensure that we have a valid flash interval
        If mFlashInterval <= 0 Then mFlashInterval = DefaultFlashInterval

        'Start drawing
        Dim currentCache As Short = ipDisplay.ActiveCache
        ' Cache id -1 (esriNoScreenCache) draws straight to the window, so the flash does not
        ' stay in cached map drawing. The previous cache is restored in Finally.
        ipDisplay.ActiveCache = -1
        ipDisplay.StartDrawing(0, -1)

        'Use XOR to draw and erase/redraw the symbol
        Dim symFlash As ISymbol = mpSymElem.ElementSymbolCopy
        ' NotXOrPen makes a second identical draw undo the first, which is why each shape is
        ' drawn twice with the same symbol. Working on the copy keeps this raster op off the
        ' element's own symbol.
        symFlash.ROP2 = esriRasterOpCode.esriROPNotXOrPen

        Try
            ipDisplay.SetSymbol(symFlash)

            ' Only points, polylines and polygons are drawn. Other geometry types still open
            ' and close a drawing session but show nothing.
            Select Case ipGeom.GeometryType
                Case esriGeometryType.esriGeometryPoint
                    ipDisplay.DrawPoint(ipGeom)
                    Sleep(mFlashInterval)
                    ipDisplay.DrawPoint(ipGeom)
                Case esriGeometryType.esriGeometryPolyline
                    ipDisplay.DrawPolyline(ipGeom)
                    Sleep(mFlashInterval)
                    ipDisplay.DrawPolyline(ipGeom)
                Case esriGeometryType.esriGeometryPolygon
                    ipDisplay.DrawPolygon(ipGeom)
                    Sleep(mFlashInterval)
                    ipDisplay.DrawPolygon(ipGeom)
            End Select
        Finally
            ipDisplay.FinishDrawing()
            ipDisplay.ActiveCache = currentCache
        End Try
    End Sub

End Class
