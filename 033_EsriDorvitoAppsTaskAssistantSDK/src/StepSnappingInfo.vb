Imports System.ComponentModel
Imports System.Drawing.Design

''' <summary>
''' The property grid opens SnappingItemEditor for values of this type.
''' </summary>
<Editor(GetType(SnappingItemEditor), GetType(UITypeEditor))> _
<Serializable()> _
Public Class StepSnappingInfo
    Private mColl As SnapAgentInfoCollection

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="arrItemList">Collection</param>
    Public Sub New(ByVal arrItemList As SnapAgentInfoCollection)
        ' Clone goes through the overridable CloneMe, so a SnapCommandItemCollection stays
        ' one. The instance held here is new, not the caller's.
        mColl = arrItemList.Clone
    End Sub

    ''' <summary>
    ''' Get the snap agent collection
    ''' </summary>
    ''' <returns>SnapAgentInfoCollection</returns>
    Friend Overridable Function GetItemInfo() As SnapAgentInfoCollection
        ' Returns the held collection itself, so a caller's changes alter this object.
        Return mColl
    End Function

    ''' <summary>
    ''' Returns the display text for the snapping settings.
    ''' 
    ''' Clicking on the button next to the text will bring up the dialog.
    ''' </summary>
    ''' <returns></returns>
    Public Overrides Function ToString() As String
        ' The grid shows this fixed text instead of the contents. The editor button opens the
        ' dialog.
        Return My.Resources.sSnappingSettings
    End Function

End Class
