/*
 * Renders the admin home page as an MVC view page placed inside the shared Site master. The
 * constructor stores the page's file dependencies once per process in static fields.
 * FrameworkInitialize then builds the control tree, which sets the master page, registers three
 * content templates (title, head script and main body), and attaches those dependencies. The main
 * body is written straight to the HtmlTextWriter by a render delegate, not built as child
 * controls. It emits links to application settings, email diagnostics and the error log, and adds
 * a security management link only when ViewData "SecurityMode" equals "SQL".
 */
namespace ASP {
    using System;
    using System.Diagnostics;
    using System.Web.Security;
    using System.Web;
    using System.Web.Caching;
    using System.Web.Profile;
    using System.Web.UI.WebControls.WebParts;
    using System.Web.UI.WebControls;
    using System.Web.UI.HtmlControls;
    using System.Web.SessionState;
    using System.Web.UI;
    
    
    public class areas_admin_views_adminhome_index_aspx : System.Web.Mvc.ViewPage<object>, System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler {
        
        /// <summary>
        /// Built once from the two virtual paths in the constructor and reused; FrameworkInitialize
        /// attaches it to every instance.
        /// </summary>
        private static object @__fileDependencies;

        /// <summary>
        /// Stays false until the first construction fills the dependency list, so later instances
        /// skip rebuilding it.
        /// </summary>
        private static bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public areas_admin_views_adminhome_index_aspx() {
            string[] dependencies;
            // Set on every instance, outside the static check, because each page object needs its
            // own virtual path.
            this.AppRelativeVirtualPath = "~/Areas/Admin/Views/AdminHome/Index.aspx";
            if ((areas_admin_views_adminhome_index_aspx.@__initialized == false)) {
                // Two entries: the view itself and the master page it is laid out in.
                dependencies = new string[2];
                dependencies[0] = "~/Areas/Admin/Views/AdminHome/Index.aspx";
                dependencies[1] = "~/Views/Shared/Site.Master";
                areas_admin_views_adminhome_index_aspx.@__fileDependencies = this.GetWrappedFileDependencies(dependencies);
                areas_admin_views_adminhome_index_aspx.@__initialized = true;
            }
        }

        /// <summary>
        /// Casts Context.Profile to ProfileCommon; any other profile type raises
        /// InvalidCastException on access.
        /// </summary>
        protected global::ProfileCommon Profile {
            get {
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// Casts the running application object to global_asax; an instance of another type raises
        /// InvalidCastException.
        /// </summary>
        protected global_asax ApplicationInstance {
            get {
                return ((global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Fills the TitleContent placeholder with the literal text "Admin Home", wrapped in line
        /// breaks.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlIndexHead(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            
            #line 2 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
  @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    Admin Home\r\n"));
            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Adds a head script that calls corners() on document ready: it bevels each
        /// .displayContainerInner by 5px, gives its parent 3px padding and rounds that parent by
        /// 10px. It relies on $ and a .corner function already being on the page.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlHeadContent(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <script type=\"text/javascript\">\r\n\r\n        $(document).ready(function () { corners(); });\r\n\r\n        function corners() {\r\n            $(\".displayContainerInner\").corner(\"bevel 5px\").parent().css(\'padding\', \'3px\').corner(\"round keep  10px\");\r\n        }\r\n\r\n    </script>\r\n"));
        }
        
        /// <summary>
        /// Installs a render delegate instead of adding child controls, so the MainContent control
        /// writes its markup through __RenderIndexContent at render time.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlIndexContent(System.Web.UI.Control @__ctrl) {
            @__ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.@__RenderIndexContent));
        }
        
        /// <summary>
        /// Writes the body as one stream in fixed order. The first write opens the nested container
        /// divs and the last write closes them, so any insertion must keep the tags balanced.
        /// </summary>
        private void @__RenderIndexContent(System.Web.UI.HtmlTextWriter @__w, System.Web.UI.Control parameterContainer) {
            
            #line 21 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n    <div class=\"contentContainer\">\r\n        <div style=\"max-width: 600px; margin: a" +
"uto;\">\r\n            <div class=\"displayContainerOuter\">\r\n                <div class=\"d" +
"isplayContainerInner\" style=\"width: 100%;\">\r\n                    <div>\r\n                   " +
"     <div class=\"activityHeadWrapper\">\r\n                            <div class=\"activityHea" +
"d\">\r\n                                Admin Home\r\n                            </div>\r\n                 " +
"       </div>\r\n                        <div class=\"activityBody\" style=\"padding: 15px; min-height:" +
" 200px;\">\r\n                            <div class=\"adminItemContainer applicationSettings\"" +
">\r\n                                ");

            
            #line default
            #line hidden
            
            #line 37 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
// Emits an anchor whose target is built from the ApplicationSettings List action result.
__w.Write(global::System.Web.Mvc.T4Extensions.ActionLink(Html, "Change Application Settings", MVC.Admin.ApplicationSettings.List()));

            
            #line default
            #line hidden
            
            #line 37 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n                            </div>\r\n                            ");

            
            #line default
            #line hidden
            
            #line 39 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
   // object.Equals compares the stored value with "SQL" using string equality, so case must match.
   // A missing key gives null and a non-string value gives false; either way the security link is
   // left out.
   if (object.Equals(ViewData["SecurityMode"], "SQL")) { 
            
            #line default
            #line hidden
            
            #line 40 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n                            <div class=\"adminItemContainer securitySettings\">" +
"\r\n                                ");

            
            #line default
            #line hidden
            
            #line 42 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write(global::System.Web.Mvc.T4Extensions.ActionLink(Html, "Security Management", MVC.Admin.SecurityManagement.Index()));

            
            #line default
            #line hidden
            
            #line 42 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n                            </div>\r\n                            ");

            
            #line default
            #line hidden
            
            #line 44 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
   } 
            
            #line default
            #line hidden
            
            #line 45 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n                            <div class=\"adminItemContainer emailSettings\">\r\n       " +
"                         ");

            
            #line default
            #line hidden
            
            #line 47 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write(global::System.Web.Mvc.T4Extensions.ActionLink(Html, "Email Diagnostics", MVC.Admin.EmailTemplate.Index()));

            
            #line default
            #line hidden
            
            #line 47 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
__w.Write("\r\n                            </div>\r\n                            <div class=\"adminIt" +
"emContainer elmahLogs\">\r\n                                <a href=\"");

            
            #line default
            #line hidden
            
            #line 49 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
// Resolves the app-relative path against the application root; an app at /site yields
// /site/Admin/Elmah.axd. The result is written raw into the href attribute.
__w.Write(Url.Content("~/Admin/Elmah.axd"));

            
            #line default
            #line hidden
            
            #line 49 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
// Closes the link and every div still open from the first write.
__w.Write("\">View Error Logs</a>\r\n                            </div>\r\n                        </" +
"div>\r\n                    </div>\r\n                </div>\r\n            </div>\r\n        </div>\r\n    </div>\r\n");

            
            #line default
            #line hidden
        }
        
        /// <summary>
        /// Order matters here: the master page is set before the content templates that fill its
        /// placeholders are registered.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(areas_admin_views_adminhome_index_aspx @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));

#line 1 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
// Must be assigned during initialization; ASP.NET rejects a change to MasterPageFile once the page
// has passed PreInit.
__ctrl.MasterPageFile = "~/Views/Shared/Site.Master";

#line default
#line hidden

#line 1 "..\..\Areas\Admin\Views\AdminHome\Index.aspx"
this.InitializeCulture();

#line default
#line hidden
            // Each name must match a ContentPlaceHolder ID in Site.Master; an unmatched name
            // raises an error when the page is built.
            this.AddContentTemplate("TitleContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlIndexHead)));
            this.AddContentTemplate("CustomHeadContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlHeadContent)));
            this.AddContentTemplate("MainContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.@__BuildControlIndexContent)));
            // Whitespace between directives and content blocks, kept as plain literal controls.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // Runs the base setup first, then builds this page's tree and attaches the shared
            // dependencies from the constructor.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
            this.AddWrappedFileDependencies(areas_admin_views_adminhome_index_aspx.@__fileDependencies);
            // Mono's System.Web has no Control.ValidateRequestMode:
            // this.ValidateRequestMode = System.Web.UI.ValidateRequestMode.Disabled;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public override int GetTypeHashCode() {
            // Returns the same constant for every instance of this page type.
            return 1705765317;
        }
        
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public virtual void ProcessRequest(System.Web.HttpContext context) {
            // Hands the request to the base page, which runs the full page lifecycle and renders
            // into the response.
            base.ProcessRequest(context);
        }
    }
}
