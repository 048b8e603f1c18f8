// Stand-in for the WebActivatorEx package (not served here). ASP.NET calls Run before the
// application starts; it runs each [assembly: PreApplicationStartMethod] of the site's assemblies
// and, when the host stops the application, each [assembly: ApplicationShutdownMethod].
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Web;
using System.Web.Compilation;
using System.Web.Hosting;

[assembly: PreApplicationStartMethod(typeof(WebActivatorEx.ActivationManager), "Run")]

namespace WebActivatorEx
{
    [AttributeUsage(AttributeTargets.Assembly, AllowMultiple = true)]
    public sealed class PreApplicationStartMethodAttribute : BaseActivationMethodAttribute
    {
        public PreApplicationStartMethodAttribute(Type type, string methodName) : base(type, methodName) { }
    }

    [AttributeUsage(AttributeTargets.Assembly, AllowMultiple = true)]
    public sealed class ApplicationShutdownMethodAttribute : BaseActivationMethodAttribute
    {
        public ApplicationShutdownMethodAttribute(Type type, string methodName) : base(type, methodName) { }
    }

    public abstract class BaseActivationMethodAttribute : Attribute
    {
        protected BaseActivationMethodAttribute(Type type, string methodName)
        {
            Type = type;
            MethodName = methodName;
        }

        public Type Type { get; private set; }
        public string MethodName { get; private set; }

        public void InvokeMethod()
        {
            Type.GetMethod(MethodName, BindingFlags.Static | BindingFlags.Public | BindingFlags.NonPublic).Invoke(null, null);
        }
    }

    public static class ActivationManager
    {
        private static bool started;

        /// <summary>
        /// Only pre-start and shutdown methods run in this stub. The WebActivatorEx package also
        /// runs [assembly: PostApplicationStartMethod] methods once startup is done, and that
        /// attribute has no counterpart here.
        /// </summary>
        public static void Run()
        {
            if (started) return;
            started = true;
            RunMethods<PreApplicationStartMethodAttribute>();
            HostingEnvironment.RegisterObject(new Shutdown());
        }

        public static void RunMethods<T>() where T : BaseActivationMethodAttribute
        {
            foreach (var attribute in Assemblies().SelectMany(a => a.GetCustomAttributes(typeof(T), false)).Cast<T>())
                attribute.InvokeMethod();
        }

        private static IEnumerable<Assembly> Assemblies()
        {
            try
            {
                return BuildManager.GetReferencedAssemblies().Cast<Assembly>().Distinct().ToList();
            }
            catch (InvalidOperationException)
            {
                return AppDomain.CurrentDomain.GetAssemblies();
            }
        }

        private class Shutdown : IRegisteredObject
        {
            public void Stop(bool immediate)
            {
                RunMethods<ApplicationShutdownMethodAttribute>();
                HostingEnvironment.UnregisterObject(this);
            }
        }
    }
}
