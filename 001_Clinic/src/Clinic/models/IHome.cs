/*
 * Contract HomeController uses to get all doctors and all user messages.
 */
using System.Collections.Generic;
using System.Web;

namespace Clinic.Models
{
    public interface IHome
    {
        List<Doctor> doctors();
        List<Uinbox> Usermsg();
    }
}
