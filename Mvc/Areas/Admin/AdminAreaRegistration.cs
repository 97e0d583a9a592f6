using System.Web.Mvc;

namespace TicketDesk.Areas.Admin {
    // The Admin area: its controllers are found in this namespace and below.
    public class AdminAreaRegistration : AreaRegistration {
        public override string AreaName {
            get { return "Admin"; }
        }

        public override void RegisterArea(AreaRegistrationContext context) {
            context.MapRoute("Admin_default", "Admin/{controller}/{action}/{id}", new { action = "Index", id = UrlParameter.Optional });
        }
    }
}
