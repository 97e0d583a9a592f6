using System.Configuration;
using System.Web.Mvc;

namespace TicketDesk.Areas.Admin.Controllers {
    public class AdminHomeController : Controller {
        // The view shows the Security Management link only when SecurityMode is "SQL".
        public ActionResult Index() {
            ViewData["SecurityMode"] = ConfigurationManager.AppSettings["SecurityMode"];
            return View();
        }
    }
}
