/*
 * Holds static creators that build the two account view types with their parameterless
 * constructors and return each as a plain object.
 */
namespace __ASP { 
    using System;
    using System.Web;
    using System.Web.Caching;
    using System.Web.SessionState;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.Compilation;

    using System.Web.Routing;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.HtmlControls;
    using System.Web.Mvc;
    using System.Web.Mvc.Ajax;

    
    internal class FastObjectFactory_app_web_4n3sjvh2 {
        /// <summary>
        /// The private constructor prevents instances of the factory; only its static members are
        /// meant to be called.
        /// </summary>
        private FastObjectFactory_app_web_4n3sjvh2() {
        }

        /// <summary>
        /// Each call returns a new, uncached instance.
        /// </summary>
        static private System.Object Create_ASP_views_account_shared_myaccount_master() {
            return new ASP.views_account_shared_myaccount_master();
        }
        static private System.Object Create_ASP_views_account_shared_myaccountmininav_ascx() {
            return new ASP.views_account_shared_myaccountmininav_ascx();
        }
    }
}
