// The T4MVC classes the views call, with only the members they use: each action gives an
// ActionResult that carries the area, controller and action route values its link is made from.
using System.Web.Mvc;
using System.Web.Mvc.Html;
using System.Web.Routing;

/// <summary>
/// Nested classes follow the area and controller path, so MVC.Admin.AdminHome.Index() gives area
/// "Admin", controller "AdminHome" and action "Index".
/// </summary>
public static class MVC {
    public static class Admin {
        public static class AdminHome {
            public static ActionResult Index() { return new T4MVC.T4MVC_ActionResult("Admin", "AdminHome", "Index"); }
        }

        public static class ApplicationSettings {
            public static ActionResult List() { return new T4MVC.T4MVC_ActionResult("Admin", "ApplicationSettings", "List"); }
        }

        public static class SecurityManagement {
            public static ActionResult Index() { return new T4MVC.T4MVC_ActionResult("Admin", "SecurityManagement", "Index"); }
        }

        public static class EmailTemplate {
            public static ActionResult Index() { return new T4MVC.T4MVC_ActionResult("Admin", "EmailTemplate", "Index"); }
        }

        public static class Shared {
            public static class Views {
                /// <summary>
                /// A view path constant for rendering the partial by name rather than as a route.
                /// </summary>
                public const string AdminMiniNav = "~/Areas/Admin/Views/Shared/AdminMiniNav.ascx";
            }
        }
    }

    public static class Account {
        public static ActionResult ChangePassword() { return new T4MVC.T4MVC_ActionResult("", "Account", "ChangePassword"); }

        public static ActionResult ChangePreferences() { return new T4MVC.T4MVC_ActionResult("", "Account", "ChangePreferences"); }

        public static class Views {
            public static class Shared {
                public const string MyAccountMiniNav = "~/Views/Account/Shared/MyAccountMiniNav.ascx";
            }
        }
    }
}

namespace T4MVC {
    /// <summary>
    /// Carries route values only; a view passes it to the ActionLink extension below.
    /// </summary>
    public class T4MVC_ActionResult : ActionResult {
        public T4MVC_ActionResult(string area, string controller, string action) {
            // Keys are the route parameter names that RouteLink matches against the registered
            // routes.
            RouteValueDictionary = new RouteValueDictionary { { "area", area }, { "controller", controller }, { "action", action } };
        }

        public RouteValueDictionary RouteValueDictionary { get; private set; }

        // Only links are made from these results; an action never returns one.
        public override void ExecuteResult(ControllerContext context) {
        }
    }
}

namespace System.Web.Mvc {
    public static class T4Extensions {
        public static MvcHtmlString ActionLink(this HtmlHelper htmlHelper, string linkText, ActionResult result, object htmlAttributes = null) {
            // Any ActionResult that is not a T4MVC_ActionResult throws InvalidCastException here.
            // With the Admin route's default action of Index, MVC.Admin.SecurityManagement.Index()
            // links to "/Admin/SecurityManagement", while ApplicationSettings.List keeps its
            // action: "/Admin/ApplicationSettings/List".
            return htmlHelper.RouteLink(linkText, ((T4MVC.T4MVC_ActionResult)result).RouteValueDictionary, new RouteValueDictionary(htmlAttributes));
        }
    }
}
