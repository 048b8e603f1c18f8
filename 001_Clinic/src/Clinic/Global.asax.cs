/*
 * Sets up the site once at start, applying the MySQL provider fixes before areas, Web API, filters
 * and routes, so the patched driver and command interceptor are in place before any request runs.
 */
using System.Web;
using System.Web.Http;
using System.Web.Mvc;
using System.Web.Routing;
using Clinic.App_Start;

namespace Clinic
{
    public class MvcApplication : HttpApplication
    {
        protected void Application_Start()
        {
            MySqlProviderFixes.Apply();
            AreaRegistration.RegisterAllAreas();
            GlobalConfiguration.Configure(WebApiConfig.Register);
            FilterConfig.RegisterGlobalFilters(GlobalFilters.Filters);
            RouteConfig.RegisterRoutes(RouteTable.Routes);
        }
    }
}
