/*
 * Renders the admin navigation list with links to Admin Home, Application Settings, Security
 * Management, Email Diagnostics and the error logs. It reads "targetViewName" from ViewData, which
 * the admin master supplies, and bolds a link when that name starts with the type-name prefix of
 * the matching admin views folder. FrameworkInitialize installs __Render__control1 as the render
 * delegate, so the markup is written straight to the output writer rather than built from child
 * controls.
 */
namespace ASP {
    using System;
    using System.Diagnostics;
    using System.Security;
    using System.Web;
    using System.Web.Caching;
    using System.Web.DynamicData;
    using System.Web.Security;
    using System.Web.Profile;
    using System.Web.SessionState;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.Mvc;
    using System.Web.Mvc.Ajax;
    using System.Web.Mvc.Html;
    using System.Web.Routing;

    
    public class areas_admin_views_shared_adminmininav_ascx : System.Web.Mvc.ViewUserControl<object> {
        
        static private bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public areas_admin_views_shared_adminmininav_ascx() {
            this.AppRelativeVirtualPath = "~/Areas/Admin/Views/Shared/AdminMiniNav.ascx";
            
            if ((areas_admin_views_shared_adminmininav_ascx.__initialized == false)) {
                areas_admin_views_shared_adminmininav_ascx.__initialized = true;
            }
        }
        
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        protected global_asax ApplicationInstance {
            get {
                return ((global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(areas_admin_views_shared_adminmininav_ascx __ctrl) {
            // With the delegate set, rendering this control writes only the markup in
            // __Render__control1.
            __ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.__Render__control1));
        }
        
        private void __Render__control1(System.Web.UI.HtmlTextWriter __w, System.Web.UI.Control parameterContainer) {
            __w.Write("\r\n<ul style=\"list-style-type: none; margin: 10px 0px 10px 0px; padding: 5px;\">\r\n " +
                    "   <li>\r\n        ");

	// {0} is filled with "bold" or "normal". For example, "bold" gives
	// "text-decoration:none;font-weight:bold;".
	string linkFormat = "text-decoration:none;font-weight:{0};";
	// The prefix checks below call StartsWith on this value, so a string must be supplied under
	// "targetViewName".
	string targetViewName = ViewData["targetViewName"] as string;
	
            
            #line default
            #line hidden
            // The Admin Home link has a fixed style and is never bolded.
            __w.Write(System.Web.Mvc.T4Extensions.ActionLink(Html, "Admin Home", MVC.Admin.AdminHome.Index(), new { style="text-decoration:none" }));
            
            #line default
            #line hidden
            __w.Write("\r\n    </li>\r\n    <li>\r\n        ");

    // Example: if targetViewName starts with "ASP.areas_admin_views_securitymanagement", only the
    // Security Management link gets font-weight bold, and this link and Email Diagnostics get
    // normal.
    string appSettingsBold = targetViewName.StartsWith("ASP.areas_admin_views_applicationsettings") ? "bold" : "normal";
    // ActionLink turns the anonymous object's style property into the anchor's style attribute.
    var appSettingsLinkAttributes = new {style = string.Format(linkFormat, appSettingsBold)};
	
            
            #line default
            #line hidden
            __w.Write(System.Web.Mvc.T4Extensions.ActionLink(Html, "Application Settings", MVC.Admin.ApplicationSettings.List(), appSettingsLinkAttributes));
            
            #line default
            #line hidden
            __w.Write("\r\n    </li>\r\n    <li>\r\n        ");

    string securityMgtBold = targetViewName.StartsWith("ASP.areas_admin_views_securitymanagement") ? "bold" : "normal";
    var securityLinkAttributes = new {style = string.Format(linkFormat, securityMgtBold)};
	
            
            #line default
            #line hidden
            __w.Write(System.Web.Mvc.T4Extensions.ActionLink(Html, "Security Management", MVC.Admin.SecurityManagement.Index(), securityLinkAttributes));
            
            #line default
            #line hidden
            __w.Write("\r\n    </li>\r\n    <li>\r\n        ");

    string emailTemplateBold = targetViewName.StartsWith("ASP.areas_admin_views_emailtemplate") ? "bold" : "normal";
    var emailTemplateAttributes = new {style = string.Format(linkFormat, emailTemplateBold)};
	
            
            #line default
            #line hidden
            __w.Write(System.Web.Mvc.T4Extensions.ActionLink(Html, "Email Diagnostics", MVC.Admin.EmailTemplate.Index(), emailTemplateAttributes));
            
            #line default
            #line hidden
            __w.Write("\r\n    </li>\r\n    <li><a href=\"");
            
            #line default
            #line hidden
            
            #line 31 "..\..\Views\Shared\AdminMiniNav.ascx"
// Url.Content expands "~" to the application root; for an application mounted at "/app" this
// writes "/app/Admin/Elmah.axd". The link is a plain anchor and is never bolded.
__w.Write(Url.Content("~/Admin/Elmah.axd"));
            
            #line default
            #line hidden
            __w.Write("\" style=\"text-decoration: none\">\r\n        View Error Logs</a> </li>\r\n</ul>\r" +
                    "\n");
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
