/*
 * Builds the basic toolbar from Edit, Delete and Send To items, with a per-item flag that is true
 * only for the third.
 */
namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class StandardToolbar : BasicToolbar
    {
        public StandardToolbar() :
            base("Basic Toolbar",
            new IJTXToolbarItem[] { new EditCommand (), 
                new DeleteCommand(), 
                new SendToMenu() }, 
            new bool[] {false, false, true}, 
            null)
        { }
    }
}
