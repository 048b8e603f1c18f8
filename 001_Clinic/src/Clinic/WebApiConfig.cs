/*
 * Adds the default Web API route, which sends api/{controller}/{id} to API controllers with id
 * optional, so both api/items and api/items/5 match.
 */
using System.Web;
using System.Web.Http;

namespace Clinic
{
    public static class WebApiConfig
    {
        public static void Register(HttpConfiguration config)
        {
            // Web API routes
            config.Routes.MapHttpRoute(
                name: "DefaultApi",
                routeTemplate: "api/{controller}/{id}",
                defaults: new { id = RouteParameter.Optional }
            );
        }
    }
}
