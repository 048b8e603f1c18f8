/*
 * Implements IHome by loading whole tables into lists for HomeController.
 */
using Clinic.Models;
using System.Collections.Generic;
using System.Linq;
using System.Web;

namespace Clinic.Models
{
    public class HomeClass:IHome
    {
        /// <summary>
        /// Both methods share this one context, which is created with the instance.
        /// </summary>
        ClinicEntities1 ent = new ClinicEntities1();

        public List<Doctor> doctors()
        {
            return ent.Doctors.ToList();
        }

        public List<Uinbox> Usermsg()
        {
            return ent.Uinboxes.ToList();
        }


    }
}
