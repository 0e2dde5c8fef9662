// Stand-in for the host's Controls library: the names that the program's code uses.
namespace ESRI.ArcGIS.Controls
{
    public interface IMapControl2 { object ActiveView { get; } }
    public interface IMapControl3 { Carto.IMap Map { get; } object CustomProperty { get; } }
    public interface IMapControl4 { Carto.IActiveView ActiveView { get; } object CustomProperty { set; } void Refresh(Carto.esriViewDrawPhase esriViewForeground, object p1, object p2); }
    public interface IToolbarControl { object Buddy { get; } }
}
namespace ESRI.ArcGIS.Controls
{
    /// <summary>The map control is an ActiveX control that cannot be hosted here: a plain panel stands in its place.</summary>
    public class AxMapControl : System.Windows.Forms.Control { }
    /// <summary>The toolbar control is an ActiveX control that cannot be hosted here: a plain panel stands in its place.</summary>
    public class AxToolbarControl : System.Windows.Forms.Control { }
    public class IMapControlEvents2_OnAfterDrawEvent : System.EventArgs { }
    public class IMapControlEvents2_OnMapReplacedEvent : System.EventArgs { }
    public delegate void IMapControlEvents2_Ax_OnAfterDrawEventHandler(object sender, IMapControlEvents2_OnAfterDrawEvent e);
    public delegate void IMapControlEvents2_Ax_OnMapReplacedEventHandler(object sender, IMapControlEvents2_OnMapReplacedEvent e);
}
