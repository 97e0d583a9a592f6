/*
 * Serves as the shared master page for the MVC views, writing the XHTML page shell and filling
 * three regions (page title, extra head markup, page body) from the content templates of the page
 * being rendered. The constructor records the place holder names, and FrameworkInitialize then
 * builds the control tree: each builder creates one ContentPlaceHolder, fetches the matching
 * template from ContentTemplates and instantiates it inside the holder. The tree builder adds the
 * three holders in a fixed order and installs a render delegate that writes the static markup and
 * renders the holders by their index in Controls. Reordering the holders without changing those
 * indexes would put content into the wrong region.
 */
#pragma warning disable 1591

namespace ASP
{
    using System.Web.Mvc;
    
    /// <summary>
    ///views_shared_site_master class.
    ///</summary>
    ///<remarks>
    ///Generated class.
    ///</remarks>
    public class views_shared_site_master : System.Web.Mvc.ViewMasterPage
    {
        
        /// <summary>
        /// Assigned by its builder during FrameworkInitialize, so it is null before that call.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder TitleContent;
        
        /// <summary>
        /// Backing field for Template_TitleContent; the builder overwrites it from ContentTemplates
        /// whenever that dictionary is non-null.
        /// </summary>
        private global::System.Web.UI.ITemplate @__Template_TitleContent;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder CustomHeadContent;
        
        private global::System.Web.UI.ITemplate @__Template_CustomHeadContent;
        
        protected global::System.Web.UI.WebControls.ContentPlaceHolder MainContent;
        
        private global::System.Web.UI.ITemplate @__Template_MainContent;
        
        /// <summary>
        /// Static, so it is shared by every instance; the constructor sets it on first
        /// construction.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Constructor.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public views_shared_site_master()
        {
            // Records the app-relative path of the master file this instance represents.
            this.AppRelativeVirtualPath = "~/Views/Shared/Site.Master";
            if ((global::ASP.views_shared_site_master.@__initialized == false))
            {
                global::ASP.views_shared_site_master.@__initialized = true;
            }
            // Names are registered in lower case, while the ContentTemplates lookups in the
            // builders use the mixed-case IDs.
            this.ContentPlaceHolders.Add("titlecontent");
            this.ContentPlaceHolders.Add("customheadcontent");
            this.ContentPlaceHolders.Add("maincontent");
        }
        
        /// <summary>
        /// Profile auto-property
        /// </summary>
        protected global::ProfileCommon Profile
        {
            get
            {
                // Null passes through the cast; a profile of any other type throws
                // InvalidCastException.
                return ((global::ProfileCommon)(this.Context.Profile));
            }
        }
        
        /// <summary>
        /// ApplicationInstance auto-property
        /// </summary>
        protected global::global_asax ApplicationInstance
        {
            get
            {
                // Same cast rule as Profile: an application instance of another type throws
                // InvalidCastException.
                return ((global::global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'TitleContent' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_TitleContent
        {
            get
            {
                return this.@__Template_TitleContent;
            }
            // A value set here survives the build only when ContentTemplates is null, because
            // otherwise the builder replaces it with the looked-up template.
            set
            {
                this.@__Template_TitleContent = value;
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'CustomHeadContent' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_CustomHeadContent
        {
            get
            {
                return this.@__Template_CustomHeadContent;
            }
            set
            {
                this.@__Template_CustomHeadContent = value;
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'MainContent' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_MainContent
        {
            get
            {
                return this.@__Template_MainContent;
            }
            set
            {
                this.@__Template_MainContent = value;
            }
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlTitleContent() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.TitleContent = @__ctrl;
            // Makes this master page the owner of the holder's template.
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "TitleContent";
            if ((this.ContentTemplates != null)) {
                // When the content page supplies no TitleContent template, this leaves the field
                // null and the holder gets no children.
                this.@__Template_TitleContent = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["TitleContent"]));
            }
            if ((this.@__Template_TitleContent != null)) {
                // Places the controls from the template inside the holder, so they render where
                // the holder is rendered.
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_TitleContent);
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlCustomHeadContent() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.CustomHeadContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "CustomHeadContent";
            if ((this.ContentTemplates != null)) {
                // Same lookup rule as TitleContent: a missing entry leaves the holder empty.
                this.@__Template_CustomHeadContent = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["CustomHeadContent"]));
            }
            if ((this.@__Template_CustomHeadContent != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_CustomHeadContent);
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlMainContent() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.MainContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "MainContent";
            if ((this.ContentTemplates != null)) {
                // Same lookup rule: with no MainContent template the page div renders empty.
                this.@__Template_MainContent = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["MainContent"]));
            }
            if ((this.@__Template_MainContent != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_MainContent);
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.views_shared_site_master @__ctrl) {
            // AddParsedSubObject appends each holder to Controls, so the order of the calls below
            // decides the indexes the render method uses: TitleContent is 0, CustomHeadContent 1,
            // MainContent 2.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlTitleContent();
            @__parser.AddParsedSubObject(@__ctrl1);
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl2 = this.@__BuildControlCustomHeadContent();
            @__parser.AddParsedSubObject(@__ctrl2);
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl3 = this.@__BuildControlMainContent();
            @__parser.AddParsedSubObject(@__ctrl3);
            // Replaces the default child rendering with the method below, which receives this page
            // as parameterContainer.
            @__ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.@__Render__control1));
        }
        
        private void @__Render__control1(System.Web.UI.HtmlTextWriter @__w, System.Web.UI.Control parameterContainer) {
            @__w.Write("<!DOCTYPE html PUBLIC \"-//W3C//DTD XHTML 1.0 Strict//EN\" \"http://www.w3.org/TR/xhtml1/DTD/xhtml1-strict.dtd\">\r\n<html xmlns=\"http://www.w3.org/1999/xhtml\">\r\n<head>\r\n    <meta http-equiv=\"Content-Type\" content=\"text/html; charset=utf-8\" />\r\n    <title>");
            // Index 0 is TitleContent because it was added first in the tree builder.
            parameterContainer.Controls[0].RenderControl(@__w);
            @__w.Write("</title>\r\n    <link href=\"");
            // Url.Content turns "~/" into a path from the application root, so an application
            // mounted under /helpdesk gets "/helpdesk/App_Themes/...".
            @__w.Write(Url.Content("~/App_Themes/TicketDeskTheme/TicketDesk.css"));
            @__w.Write("\" rel=\"stylesheet\" type=\"text/css\" />\r\n    <script src=\"");
            @__w.Write(Url.Content("~/Scripts/jquery-1.10.2.min.js"));
            @__w.Write("\" type=\"text/javascript\"></script>\r\n    <script src=\"");
            @__w.Write(Url.Content("~/Scripts/jquery.corner.js"));
            @__w.Write("\" type=\"text/javascript\"></script>\r\n    ");
            // Index 1 is CustomHeadContent; it is written after the stylesheet and both script
            // tags, so anything a page adds here comes after them in the head.
            parameterContainer.Controls[1].RenderControl(@__w);
            @__w.Write("\r\n</head>\r\n<body>\r\n    <div class=\"page\">\r\n        ");
            // Index 2 is MainContent, wrapped in the page div.
            parameterContainer.Controls[2].RenderControl(@__w);
            @__w.Write("\r\n    </div>\r\n</body>\r\n</html>\r\n");
        }
        
        /// <summary>
        /// Framework initialization.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Runs after the base initialization and must complete before rendering, since it
            // creates the holders and the render delegate.
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
