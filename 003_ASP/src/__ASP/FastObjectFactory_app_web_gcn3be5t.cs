/*
 * Provides a class with a private constructor, so it cannot be instantiated, and two private
 * static methods. Each method returns a new instance of one of the two view classes above, typed
 * as object. Each call creates a fresh instance and shares no state.
 */
namespace __ASP { 
    using System.Web;
    using System.Web.WebPages;
    using System.Web.Mvc;
    using System.Web.Mvc.Async;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.ComponentModel.DataAnnotations;
    using System.Security.Principal;

    internal 
    class FastObjectFactory_app_web_gcn3be5t
    {
        private FastObjectFactory_app_web_gcn3be5t() { }

        private static object Create_ASP_areas_admin_views_shared_adminmininav_ascx() {
            return new ASP.areas_admin_views_shared_adminmininav_ascx();
        }
        private static object Create_ASP_areas_admin_views_shared_admin_master() {
            return new ASP.areas_admin_views_shared_admin_master();
        }

    }

}



#pragma warning restore 1591
