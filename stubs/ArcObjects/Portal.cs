// Stand-in for the portal's content service, which a package upload uses: it is a sign-in service and cannot be had
// here, so nothing is signed in and every upload or share is refused.
namespace ESRI.ArcGIS.PublishToArcGISOnline
{
    public class Content
    {
        public string AddItem(string name, string title, string description, string url, object thumbnail, object extent, string type, string typeKeywords,
            string tags, object properties, bool overwrite, string accessInformation, string snippet, string licenseInfo, string username, string token, string fileName)
        {
            throw new System.UnauthorizedAccessException("Not signed in to the portal");
        }

        public void ShareItem(bool everyone, string groups, string username, object folder, string itemId, string token)
        {
            throw new System.UnauthorizedAccessException("Not signed in to the portal");
        }
    }

    /// <summary>The portal already holds an item of that name.</summary>
    public class ItemExistsException : System.Exception { }
}
