Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase

''' <summary>
''' This class is meant to display the passed feature with a flashing effect
''' by sub classing from Flashgeometry class.
''' </summary>
Public Class FlashFeature : Inherits FlashGeometry

    ''' <summary>
    ''' Initializes an instance using the feature passed in. Uses default flash interval.
    ''' </summary>
    Public Sub New(ByVal ipFeat As IFeature)

        ' ShapeCopy means later edits to the feature's shape do not change the flashed
        ' geometry. A Nothing feature throws before the base constructor runs.
        MyBase.New(ipFeat.ShapeCopy)
    End Sub

    ''' <summary>
    ''' Initializes an instance using the feature passed in using flashinterval specified.
    ''' </summary>
    Public Sub New(ByVal ipFeat As IFeature, ByVal FlashInterval As Integer)

        MyBase.New(ipFeat.ShapeCopy, FlashInterval)
    End Sub

End Class
