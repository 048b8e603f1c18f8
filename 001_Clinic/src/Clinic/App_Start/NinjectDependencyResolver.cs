using System;
using System.Collections.Generic;
using System.Web.Mvc;
using Ninject;

namespace Clinic.App_Start
{
    /// <summary>
    /// Lets MVC create controllers (and what they take, such as IHome) through the Ninject kernel.
    /// </summary>
    public class NinjectDependencyResolver : IDependencyResolver
    {
        private readonly IKernel kernel;

        public NinjectDependencyResolver(IKernel kernel)
        {
            this.kernel = kernel;
        }

        public object GetService(Type serviceType)
        {
            return kernel.TryGet(serviceType);
        }

        public IEnumerable<object> GetServices(Type serviceType)
        {
            return kernel.GetAll(serviceType);
        }
    }
}
