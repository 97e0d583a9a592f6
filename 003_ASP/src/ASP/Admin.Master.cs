/*
 * Builds an admin master page nested inside "~/Views/Shared/Site.Master". It fills that outer
 * page's TitleContent, CustomHeadContent and MainContent regions, and offers three regions of its
 * own (AdminTitleContent, AdminCustomHead, AdminContent) for admin views to fill.
 * FrameworkInitialize builds the control tree by registering one template builder per outer
 * region. When the outer page instantiates a template, the builder creates the matching inner
 * placeholder and fills it from the content page's ContentTemplates, or with default whitespace.
 * The body region renders a two-column layout: the admin mini-nav partial on the right, told the
 * current page's name, and the AdminContent placeholder on the left.
 */
namespace ASP {
    using System;
    using System.Diagnostics;
    using System.Linq;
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

    
    public class areas_admin_views_shared_admin_master : System.Web.Mvc.ViewMasterPage {
        /// <summary>
        /// Each placeholder field is assigned when its region is built; each template field holds
        /// the content page's template for that region, or null when none was supplied.
        /// </summary>
        protected System.Web.UI.WebControls.ContentPlaceHolder AdminTitleContent;
        private System.Web.UI.ITemplate __Template_AdminTitleContent;
        
        protected System.Web.UI.WebControls.ContentPlaceHolder AdminCustomHead;
        private System.Web.UI.ITemplate __Template_AdminCustomHead;
        
        protected System.Web.UI.WebControls.ContentPlaceHolder AdminContent;
        private System.Web.UI.ITemplate __Template_AdminContent;
        
        static private bool __initialized;
        
        [System.Diagnostics.DebuggerNonUserCode()]
        public areas_admin_views_shared_admin_master() {
            // Names the markup file this class renders, so relative paths resolve against its
            // folder.
            this.AppRelativeVirtualPath = "~/Areas/Admin/Views/Shared/Admin.Master";
            
            if ((areas_admin_views_shared_admin_master.__initialized == false)) {
                areas_admin_views_shared_admin_master.__initialized = true;
            }
            // Declares the regions a content page may fill; the build methods look up the same
            // names in ContentTemplates.
            this.ContentPlaceHolders.Add("admintitlecontent");
            this.ContentPlaceHolders.Add("admincustomhead");
            this.ContentPlaceHolders.Add("admincontent");
        }
        
        /// <summary>
        /// Direct cast, so a profile object of another type throws InvalidCastException rather than
        /// yielding null.
        /// </summary>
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
        
        /// <summary>
        /// The build method overwrites this backing field whenever ContentTemplates is non-null, so
        /// a value set through this property before the build does not survive it.
        /// </summary>
        [TemplateContainer(typeof(System.Web.Mvc.ViewMasterPage))]
        [TemplateInstanceAttribute(TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_AdminTitleContent {
            get {
                return this.__Template_AdminTitleContent;
            }
            set {
                this.__Template_AdminTitleContent = value;
            }
        }
        
        [TemplateContainer(typeof(System.Web.Mvc.ViewMasterPage))]
        [TemplateInstanceAttribute(TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_AdminCustomHead {
            get {
                return this.__Template_AdminCustomHead;
            }
            set {
                this.__Template_AdminCustomHead = value;
            }
        }
        
        [TemplateContainer(typeof(System.Web.Mvc.ViewMasterPage))]
        [TemplateInstanceAttribute(TemplateInstance.Single)]
        public virtual System.Web.UI.ITemplate Template_AdminContent {
            get {
                return this.__Template_AdminContent;
            }
            set {
                this.__Template_AdminContent = value;
            }
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlAdminTitleContent() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            
            #line 2 "..\..\Areas\Admin\Views\Shared\Admin.Master"
            this.AdminTitleContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            
            @__ctrl.ID = "AdminTitleContent";
            
            #line default
            #line hidden
                        
            #line 1
            
            // Refreshes the template only when the content page supplied templates; otherwise any
            // earlier value of the field is kept.
            if ((this.ContentTemplates != null))
            {
                this.__Template_AdminTitleContent = ((System.Web.UI.ITemplate)(this.ContentTemplates["AdminTitleContent"]));
            }
            
            #line default
            #line hidden
            
            #line 2
            // A supplied template is instantiated into the placeholder; without one the
            // placeholder gets a line break and indent as its default content.
            if ((this.__Template_AdminTitleContent != null)) {
                            this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_AdminTitleContent);
                        }
            else {
                            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                            
                            
                            #line default
                            #line hidden
                __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
                
                            
                            #line 7 "..\..\Areas\Admin\Views\Shared\Admin.Master"
                            
                        }

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTitleContent(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.__BuildControlAdminTitleContent();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlAdminCustomHead() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            
            #line 9 "..\..\Areas\Admin\Views\Shared\Admin.Master"
            this.AdminCustomHead = @__ctrl;
            @__ctrl.TemplateControl = this;
            
            @__ctrl.ID = "AdminCustomHead";
            
            #line default
            #line hidden
                        
            #line 8
            
            if ((this.ContentTemplates != null))
            {
                this.__Template_AdminCustomHead = ((System.Web.UI.ITemplate)(this.ContentTemplates["AdminCustomHead"]));
            }
            
            #line default
            #line hidden
            
            #line 9
            if ((this.__Template_AdminCustomHead != null)) {
                            this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_AdminCustomHead);
                        }
            else {
                            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                            
                            
                            #line default
                            #line hidden
                __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
                
                            
                            #line 14 "..\..\Areas\Admin\Views\Shared\Admin.Master"
                            
                        }

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlHeadContent(System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // On document ready, corners() bevels each .displayContainerInner element, gives its
            // parent 3px padding and rounds the parent's corners. It needs jQuery's $ and a corner
            // plugin on the page.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <script type=\"text/javascript\">\r\n\r\n        $(document).ready(function ()" +
                    " { corners(); });\r\n\r\n        function corners() {\r\n            $(\".displayCo" +
                    "ntainerInner\").corner(\"bevel 5px\").parent().css(\'padding\', \'3px\').corner(\"round" +
                    " keep  10px\");\r\n        }\r\n\r\n    </script>\r\n    "));
            // The inner head placeholder comes after the script block, so head content from admin
            // views is emitted after it.
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.__BuildControlAdminCustomHead();
            __parser.AddParsedSubObject(@__ctrl1);
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private System.Web.UI.WebControls.ContentPlaceHolder __BuildControlAdminContent() {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            
            @__ctrl = new System.Web.UI.WebControls.ContentPlaceHolder();
            
            #line 18 "..\..\Areas\Admin\Views\Shared\Admin.Master"
            this.AdminContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            
            @__ctrl.ID = "AdminContent";
            
            #line default
            #line hidden
                        
            #line 17
            
            if ((this.ContentTemplates != null))
            {
                this.__Template_AdminContent = ((System.Web.UI.ITemplate)(this.ContentTemplates["AdminContent"]));
            }
            
            #line default
            #line hidden
            
            #line 18
            if ((this.__Template_AdminContent != null)) {
                            this.InstantiateInContentPlaceHolder(@__ctrl, this.__Template_AdminContent);
                        }

            return @__ctrl;
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlBodyContent(System.Web.UI.Control @__ctrl) {
            System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.__BuildControlAdminContent();
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
            @__ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.__RenderBodyContent));
        }
        
        private void __RenderBodyContent(System.Web.UI.HtmlTextWriter __w, System.Web.UI.Control parameterContainer) {
            __w.Write("\r\n    ");

        // The mini-nav reads "targetViewName" to decide which link to bold. Page.ToString here
        // falls back to the default object ToString, which gives the page's full type name.
        var miniNavData = new ViewDataDictionary();
        miniNavData.Add("targetViewName", this.Page.ToString());
	
            
            #line default
            #line hidden
            __w.Write("<div class=\"contentContainer\">\r\n        <div style=\"width: 200px; float: right; vertic" +
                    "al-align:top;\">\r\n            <div class=\"displayContainerOuter\" >\r\n               " +
                    " <div class=\"displayContainerInner\" style=\"width:100%;\">\r\n                    <" +
                    "div class=\"activityBody\">\r\n                        ");
            
            #line default
            #line hidden
            
            #line 37 "..\..\Areas\Admin\Views\Shared\Admin.Master"
// Passes miniNavData as the partial's ViewData, so the partial sees targetViewName rather than the
// page's own view data.
System.Web.Mvc.Html.RenderPartialExtensions.RenderPartial(Html, MVC.Admin.Shared.Views.AdminMiniNav, miniNavData);
            
            #line default
            #line hidden
            __w.Write("\r\n                    </div>\r\n                </div>\r\n            </div>\r\n  " +
                    "      </div>\r\n        <div style=\"margin-right: 220px;\">\r\n            ");

            // Renders the AdminContent placeholder in the left column. Its 220px right margin
            // clears the 200px right-floated navigation column.
            parameterContainer.Controls[0].RenderControl(__w);
            
            #line default
            #line hidden
            __w.Write("\r\n        </div>\r\n        <div class=\"clear\">\r\n        </div>\r\n    </div>\r" +
                    "\n");
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        private void __BuildControlTree(areas_admin_views_shared_admin_master @__ctrl) {
            // Setting MasterPageFile before the templates are added makes this master a child of
            // Site.Master. Each AddContentTemplate name must match a placeholder ID in that outer
            // page.
            this.MasterPageFile = "~/Views/Shared/Site.Master";
            base.AddContentTemplate("TitleContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControlTitleContent)));
            base.AddContentTemplate("CustomHeadContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControlHeadContent)));
            base.AddContentTemplate("MainContent", new System.Web.UI.CompiledTemplateBuilder(new System.Web.UI.BuildTemplateMethod(this.__BuildControlBodyContent)));
            System.Web.UI.IParserAccessor __parser = ((System.Web.UI.IParserAccessor)(__ctrl));
            // These line breaks are the master's only top-level content; everything visible comes
            // through the three templates above.
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            __parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            this.__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
