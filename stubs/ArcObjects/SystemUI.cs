// Stand-in for the host's SystemUI library: the names that the program's code uses. The command contracts
// (ICommand, ITool, esriCommandStyles, IToolBarDef, ...) have their one home in 031's ESRI.ArcGIS.esriSystem.
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.SystemUI
{
    public interface IArcGISSingleSignon
    {
        void GetCurrentToken(ref string token, ref string referer, ref int expiration, ref string userName);
        void GetToken(int hParentWnd, ref string token, ref string referer, ref int expiration, ref string userName);
    }

    public interface IArcGISPortal
    {
        string Name { get; }
    }

    /// <summary>
    /// The portal sign-in service cannot be had here: no one is signed in, and a sign-in attempt fails as a
    /// cancelled one does (E_FAIL).
    /// </summary>
    public class ArcGISSingleSignonClass : IArcGISSingleSignon, IArcGISPortal
    {
        public string Name => "";
        public void GetCurrentToken(ref string token, ref string referer, ref int expiration, ref string userName) { }
        public void GetToken(int hParentWnd, ref string token, ref string referer, ref int expiration, ref string userName)
        {
            throw new COMException("Portal sign-in is not available", unchecked((int)0x80004005));
        }
    }
}
