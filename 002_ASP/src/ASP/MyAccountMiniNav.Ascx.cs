/*
 * Renders a two-item navigation list for account pages, linking to the change password and change
 * preferences actions. FrameworkInitialize installs __Render__control1 as the render delegate.
 * That method reads targetViewName from ViewData and bolds whichever link's view type name matches
 * it, leaving the other in normal weight.
 */
#pragma warning disable 1591

namespace ASP
{
    using System.Web.Mvc;
    
    /// <summary>
    ///views_account_shared_myaccountmininav_ascx class.
    ///</summary>
    ///<remarks>
    ///Generated class.
    ///</remarks>
    public class views_account_shared_myaccountmininav_ascx : System.Web.Mvc.ViewUserControl {
        
        private static bool @__initialized;
        
        /// <summary>
        /// Constructor.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public views_account_shared_myaccountmininav_ascx() {
            this.AppRelativeVirtualPath = "~/Views/Account/Shared/MyAccountMiniNav.ascx";
            if ((global::ASP.views_account_shared_myaccountmininav_ascx.@__initialized == false)) {
                global::ASP.views_account_shared_myaccountmininav_ascx.@__initialized = true;
            }
        }
        
        /// <summary>
        /// Profile auto-property
        /// </summary>
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance auto-property
        /// </summary>
        protected global::global_asax ApplicationInstance {
            get {
                return ((global::global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.views_account_shared_myaccountmininav_ascx @__ctrl) {
            // Output comes from the delegate alone; no child controls are added to this control.
            @__ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.@__Render__control1));
        }
        
        private void @__Render__control1(System.Web.UI.HtmlTextWriter @__w, System.Web.UI.Control parameterContainer) {
            @__w.Write("\r\n\r\n\r\n<ul style=\"list-style-type: none; margin: 10px 0px 10px 0px; padding:5px;\">\r\n    " +
                    "<li>\r\n        ");
            // The {0} slot takes the font weight; for example, "bold" gives
            // text-decoration:none;font-weight:bold;.
            string linkFormat = "text-decoration:none;font-weight:{0};";
            // The as cast yields null when the key is missing or holds a non-string; then neither
            // comparison matches and both links render in normal weight.
            string targetViewName = ViewData["targetViewName"] as string;
            // An exact, case-sensitive comparison against a full type name; the master supplies
            // this value from Page.ToString().
            string changePasswordViewFontWeight = targetViewName == "ASP.views_account_changepassword_aspx" ? "bold" : "normal";
            // The anonymous object's style property becomes the anchor's style attribute, carrying
            // the chosen weight.
            @__w.Write(Html.ActionLink("Change password", MVC.Account.ChangePassword(), new { style = string.Format(linkFormat, changePasswordViewFontWeight) })); 
            @__w.Write("\r\n    </li>\r\n    <li>\r\n        ");
            // Same rule for the second link: at most one of the two names can equal
            // targetViewName, so no more than one link is bold.
            string changePreferencesViewFontWeight = targetViewName == "ASP.views_account_changepreferences_aspx" ? "bold" : "normal";
            @__w.Write(Html.ActionLink("Change Preferences", MVC.Account.ChangePreferences(), new { style = string.Format(linkFormat, changePreferencesViewFontWeight) })); 
            @__w.Write("\r\n    </li>\r\n</ul>\r\n");
        }
        
        /// <summary>
        /// Framework initialization.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }

    }
}
#pragma warning restore 1591
