/*
 * Serves as a nested master page for account views: it plugs into ~/Views/Shared/Site.Master by
 * filling that master's TitleContent, CustomHeadContent and MainContent regions, and inside each
 * region it opens its own placeholder for child pages. FrameworkInitialize sets the parent master
 * and registers three template builders. When the parent instantiates these builders, each one
 * creates its placeholder, fills it from ContentTemplates or a whitespace default, and stores it
 * in the matching protected field. MainContent is drawn by a render delegate that places a
 * right-hand navigation box, rendered from the MyAccountMiniNav partial with the current page's
 * name, beside the child's MyAccountContent.
 */
#pragma warning disable 1591

namespace ASP
{
    using System.Web.Mvc;
    using System.Web.Mvc.Html;
    
    /// <summary>
    ///views_account_shared_myaccount_master class.
    ///</summary>
    ///<remarks>
    ///Generated class.
    ///</remarks>
    public class views_account_shared_myaccount_master : System.Web.Mvc.ViewMasterPage
    {
        
        /// <summary>
        /// Assigned by __BuildControlMyAccountTitleContent, so it holds no control until the parent
        /// master instantiates the TitleContent template.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder MyAccountTitleContent;
        
        /// <summary>
        /// Backing field for Template_MyAccountTitleContent; it is overwritten from
        /// ContentTemplates whenever the placeholder is built with a non-null ContentTemplates.
        /// </summary>
        private global::System.Web.UI.ITemplate @__Template_MyAccountTitleContent;
        
        /// <summary>
        /// Assigned by __BuildControlMyAccountCustomHead when the parent instantiates the
        /// CustomHeadContent template.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder MyAccountCustomHead;
        
        private global::System.Web.UI.ITemplate @__Template_MyAccountCustomHead;
        
        /// <summary>
        /// Assigned by __BuildControlMyAccountContent; __RenderBodyContent later reaches this same
        /// control as the first child of the MainContent container.
        /// </summary>
        protected global::System.Web.UI.WebControls.ContentPlaceHolder MyAccountContent;
        
        private global::System.Web.UI.ITemplate @__Template_MyAccountContent;
        
        /// <summary>
        /// Shared by all instances; the constructor sets it to true the first time any instance is
        /// created.
        /// </summary>
        private static bool @__initialized;
        
        /// <summary>
        /// Constructor.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public views_account_shared_myaccount_master()
        {
            // Records the app-relative path of the master markup this class represents.
            this.AppRelativeVirtualPath = "~/Views/Account/Shared/MyAccount.master";
            if ((global::ASP.views_account_shared_myaccount_master.@__initialized == false))
            {
                global::ASP.views_account_shared_myaccount_master.@__initialized = true;
            }
            // Registers the three placeholder IDs, in lowercase, in the list against which child
            // pages' Content controls are matched; the IDs must agree with those assigned in the
            // build methods.
            this.ContentPlaceHolders.Add("myaccounttitlecontent");
            this.ContentPlaceHolders.Add("myaccountcustomhead");
            this.ContentPlaceHolders.Add("myaccountcontent");
        }
        
        /// <summary>
        /// Profile auto-property
        /// </summary>
        protected global::ProfileCommon Profile
        {
            get
            {
                // Direct cast: a profile object of another type throws InvalidCastException, while
                // a null profile comes back as null.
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
                // Direct cast of the application instance to global_asax, with the same failure
                // behaviour as Profile.
                return ((global::global_asax)(this.Context.ApplicationInstance));
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'MyAccountTitleContent' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_MyAccountTitleContent
        {
            get
            {
                return this.@__Template_MyAccountTitleContent;
            }
            set
            {
                this.@__Template_MyAccountTitleContent = value;
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'MyAccountCustomHead' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_MyAccountCustomHead
        {
            get
            {
                return this.@__Template_MyAccountCustomHead;
            }
            set
            {
                this.@__Template_MyAccountCustomHead = value;
            }
        }
        
        /// <summary>
        /// Gets or sets the value for the 'MyAccountContent' content place holder.
        /// </summary>
        [global::System.Web.UI.TemplateContainer(typeof(global::System.Web.Mvc.ViewMasterPage))]
        [global::System.Web.UI.TemplateInstanceAttribute(global::System.Web.UI.TemplateInstance.Single)]
        public virtual global::System.Web.UI.ITemplate Template_MyAccountContent
        {
            get
            {
                return this.@__Template_MyAccountContent;
            }
            set
            {
                this.@__Template_MyAccountContent = value;
            }
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlMyAccountTitleContent() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            // Publishes the new control through the protected field before it is filled, so the
            // field and the rendered tree refer to the same placeholder.
            this.MyAccountTitleContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            // This ID is also the key for the ContentTemplates lookup below and the lowercase name
            // registered in the constructor, so all three must change together.
            @__ctrl.ID = "MyAccountTitleContent";
            // ContentTemplates holds the templates supplied by the child page's Content controls;
            // when it is null, the field keeps whatever was set through the property.
            if ((this.ContentTemplates != null)) {
                // If the child supplied nothing under this key, the lookup yields null, which
                // replaces any template set earlier through Template_MyAccountTitleContent.
                this.@__Template_MyAccountTitleContent = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["MyAccountTitleContent"]));
            }
            if ((this.@__Template_MyAccountTitleContent != null)) {
                // The child's template is instantiated inside the placeholder, so its controls
                // become the placeholder's children.
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_MyAccountTitleContent);
            }
            else {
                // Default content when no child template exists is whitespace only, so the title
                // region stays empty.
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTitleContent(global::System.Web.UI.Control @__ctrl) {
            // Fills the parent's TitleContent region: leading whitespace, then this master's title
            // placeholder, then a newline.
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlMyAccountTitleContent();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlMyAccountCustomHead() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            // Same pattern as the title placeholder: field assignment, ID, template lookup keyed
            // MyAccountCustomHead, and a whitespace default.
            this.MyAccountCustomHead = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "MyAccountCustomHead";
            if ((this.ContentTemplates != null)) {
                this.@__Template_MyAccountCustomHead = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["MyAccountCustomHead"]));
            }
            if ((this.@__Template_MyAccountCustomHead != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_MyAccountCustomHead);
            }
            else {
                System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
                @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    "));
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlHeadContent(global::System.Web.UI.Control @__ctrl) {
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // On document ready, the script bevels each .displayContainerInner element and rounds
            // its parent with 3px padding; it relies on jQuery and a corner plugin being available
            // from the surrounding page.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n    <script type=\"text/javascript\">\r\n\r\n        $(document).ready(function () { corners(); });\r\n\r\n        function corners() {\r\n            $(\".displayContainerInner\").corner(\"bevel 5px\").parent().css('padding', '3px').corner(\"round keep  10px\");\r\n        }\r\n\r\n    </script>\r\n    "));
            // The child's head markup is emitted after this script, so anything a child adds
            // follows the corner setup in output order.
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlMyAccountCustomHead();
            @__parser.AddParsedSubObject(@__ctrl1);
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::System.Web.UI.WebControls.ContentPlaceHolder @__BuildControlMyAccountContent() {
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl;
            @__ctrl = new global::System.Web.UI.WebControls.ContentPlaceHolder();
            this.MyAccountContent = @__ctrl;
            @__ctrl.TemplateControl = this;
            @__ctrl.ID = "MyAccountContent";
            if ((this.ContentTemplates != null)) {
                this.@__Template_MyAccountContent = ((global::System.Web.UI.ITemplate)(this.ContentTemplates["MyAccountContent"]));
            }
            // Unlike the title and head placeholders, there is no fallback here: with no child
            // template the placeholder has no children and renders nothing.
            if ((this.@__Template_MyAccountContent != null)) {
                this.InstantiateInContentPlaceHolder(@__ctrl, this.@__Template_MyAccountContent);
            }
            return @__ctrl;
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlBodyContent(global::System.Web.UI.Control @__ctrl) {
            // The placeholder must be the first child added to the container, because
            // __RenderBodyContent renders it through Controls[0].
            global::System.Web.UI.WebControls.ContentPlaceHolder @__ctrl1 = this.@__BuildControlMyAccountContent();
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            @__parser.AddParsedSubObject(@__ctrl1);
            // With a render delegate set, the container's output comes from __RenderBodyContent
            // rather than from rendering its children in turn; this is how the literal layout HTML
            // and the placeholder are interleaved.
            @__ctrl.SetRenderMethodDelegate(new System.Web.UI.RenderMethod(this.@__RenderBodyContent));
        }
        
        /// <summary>
        /// Writes the MainContent layout: a 200px right-floated box holding the mini nav, then a
        /// column with a 220px right margin holding the child content, then a clearing div.
        /// </summary>
        private void @__RenderBodyContent(System.Web.UI.HtmlTextWriter @__w, System.Web.UI.Control parameterContainer) {
            @__w.Write("\r\n    <div class=\"contentContainer\">\r\n        <div style=\"width: 200px; float: right; vertical-align:top;\">\r\n            <div class=\"displayContainerOuter\" >\r\n                <div class=\"displayContainerInner\" style=\"width:100%;\">\r\n                    <div class=\"activityBody\">\r\n                        ");
            // Unless the page overrides ToString, this gives the page's full type name, such as
            // ASP.views_account_changepassword_aspx, which the mini nav compares against to bold
            // the current link.
            var targetViewName = Page.ToString();
            // A fresh ViewDataDictionary means the partial sees only targetViewName, not the
            // page's own view data or model.
            ViewDataDictionary newData = new ViewDataDictionary();
            newData.Add("targetViewName", targetViewName);
            Html.RenderPartial(MVC.Account.Views.Shared.MyAccountMiniNav, newData); 
            @__w.Write("\r\n                    </div>\r\n                </div>\r\n            </div>\r\n        </div>\r\n        <div style=\"margin-right: 220px;\">\r\n            ");
            // Controls[0] is the MyAccountContent placeholder added in __BuildControlBodyContent,
            // so the child's main content lands in the left column.
            parameterContainer.Controls[0].RenderControl(@__w);
            @__w.Write("\r\n        </div>\r\n        <div class=\"clear\">\r\n        </div>\r\n    </div>\r\n");
        }
        
        /// <summary>
        /// Builds the control tree
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void @__BuildControlTree(global::ASP.views_account_shared_myaccount_master @__ctrl) {
            // Makes this a nested master whose output is placed into Site.Master; the three keys
            // registered below must match placeholder IDs there.
            @__ctrl.MasterPageFile = "~/Views/Shared/Site.Master";
            // Each builder is stored now and runs only when the parent instantiates that region,
            // which is when the corresponding placeholder is created.
            this.AddContentTemplate("TitleContent", new global::System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlTitleContent));
            this.AddContentTemplate("CustomHeadContent", new global::System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlHeadContent));
            this.AddContentTemplate("MainContent", new global::System.Web.UI.CompiledTemplateBuilder(this.@__BuildControlBodyContent));
            System.Web.UI.IParserAccessor @__parser = ((System.Web.UI.IParserAccessor)(@__ctrl));
            // Literal whitespace that sits outside the three content regions.
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
            @__parser.AddParsedSubObject(new System.Web.UI.LiteralControl("\r\n"));
        }
        
        /// <summary>
        /// Framework initialization.
        /// </summary>
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            // The base initialization runs first, then the tree is built, so the master file and
            // content templates are set before the page processes its controls.
            base.FrameworkInitialize();
            this.@__BuildControlTree(this);
        }
    }
}
#pragma warning restore 1591
