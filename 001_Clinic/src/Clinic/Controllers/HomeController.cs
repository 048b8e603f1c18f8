/*
 * Serves the clinic site's pages. Most actions render a view with no model, while doctors and
 * Usermsg take their lists from the injected IHome. The remaining actions open a new
 * ClinicEntities1 per call to save a visitor message, delete a signed-in user's message, search
 * doctors or show one doctor.
 */
using Clinic.Models;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Mvc;

namespace Clinic.Controllers
{
    public class HomeController : Controller
    {
        private IHome home;
        public HomeController( IHome home)
        {
            this.home = home;
        }
        public ActionResult Index()
        {
            return View();
        }
        public ActionResult about()
        {
            return View();
        }
        public ActionResult service()
        {
            return View();
        }
        public ActionResult doctors()
        {
            return View(home.doctors());
        }
        public ActionResult contacts()
        {
            return View();
        }

        /// <summary>
        /// Stores a contact form message stamped with the current server time as text, saves it at
        /// once, then redirects.
        /// </summary>
        public ActionResult Message(string Name,string email,string mess)
        {
            ClinicEntities1 ent = new ClinicEntities1();
            Inbox msg = new Inbox();
            msg.Name = Name;
            msg.Email = email;
            msg.Message = mess;
            msg.date = DateTime.Now.ToString();
            ent.Inboxes.Add(msg);
            ent.SaveChanges();
            return Redirect("Index");
        }

        public ActionResult Reports()
        {
            return View();
        }
        public ActionResult Usermsg()
        {
            return View(home.Usermsg());
        }
        public ActionResult SendMsgAdmin()
        {
            return View();
        }
        public ActionResult DeleteMessage(int id)
        {
            // This yields null when the key is absent or not a boxed int, and either way the user
            // is sent to sign in.
            var uid = Session["UID"] as int?;
            if (uid == null)
                return Redirect("/Account/SignIn");
            ClinicEntities1 ent = new ClinicEntities1();
            // Because the match also requires Userid, another user's message id finds nothing, and
            // First then throws rather than deleting.
            Uinbox m = ent.Uinboxes.First(it => it.Id == id && it.Userid == uid);
            ent.Uinboxes.Remove(m);
            ent.SaveChanges();
            return RedirectToAction("Usermsg");
        }
        public ActionResult Search(string srch)
        {

              ClinicEntities1 ent = new ClinicEntities1();
              // A doctor matches if any of the three fields contains the term.
              return View(ent.Doctors.Where(x => x.Name.Contains(srch) || x.Info.Contains(srch) || x.Specialty.Contains(srch)).ToList());
        }

        public ActionResult HomeDoctorDetails(int id)
        {

            ClinicEntities1 ent = new ClinicEntities1();
            // First throws when no doctor has this id.
            Doctor doctor = ent.Doctors.First(x => x.Id == id);
            return View(doctor);
        }
    }
}
