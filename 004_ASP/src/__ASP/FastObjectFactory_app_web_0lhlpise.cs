/*
 * Holds a single factory method that returns a new admin home view page on each call; the private
 * constructor stops the factory class itself from being created elsewhere.
 */
namespace __ASP {
    using System.Web.Security;
    using System.Security.Principal;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.SessionState;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;
    using System.Web.UI;
    
    
    internal class FastObjectFactory_app_web_0lhlpise {
        
        private FastObjectFactory_app_web_0lhlpise() {
        }
        
        /// <summary>
        /// Calls the page's constructor, so the shared dependencies are built on the first call.
        /// </summary>
        private static object Create_ASP_areas_admin_views_adminhome_index_aspx() {
            return new ASP.areas_admin_views_adminhome_index_aspx();
        }
    }
}
