using System.Web.Mvc;
using System.Web.Routing;

// The application class, found through the precompiled map under /global.asax.
public class global_asax : System.Web.HttpApplication {
    protected void Application_Start() {
        TicketDesk.Engine.Database.EnsureSiteDatabase();
        // WebForms pages and handlers keep their own handlers; the ignore comes before the area's route.
        RouteTable.Routes.IgnoreRoute("{*path}", new { path = @".*\.(aspx|asmx|axd|ashx)(/.*)?" });
        AreaRegistration.RegisterAllAreas();
    }
}
