/*
 * Runs the admin panel: counts and lists of users, doctors and patients, adding, updating and
 * deleting patients and doctors, deleting users, and reading and sending messages. OnAuthorization
 * runs before every action and redirects to sign-in unless Session["admin"] is set. Each action
 * creates its own ClinicEntities1 context, changes entities and calls SaveChanges. A doctor's
 * picture takes two requests: AddImage saves the upload and puts its name in Session["ImageName"],
 * then DoctorAdd copies that name into the new doctor and clears it. AddDoctor also clears the
 * name when the form opens.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using Clinic.Models;

namespace Clinic.Controllers
{
    public class AdminController : Controller
    {
        // Every admin action needs the built-in admin's sign-in (Account/SignInUser).
        protected override void OnAuthorization(AuthorizationContext filterContext)
        {
            // Setting filterContext.Result skips the action and returns the redirect instead; when
            // the flag is present the action runs.
            if (Session["admin"] == null)
                filterContext.Result = Redirect("/Account/SignIn");
        }

        public ActionResult Index()
        {
            ClinicEntities1 _db = new ClinicEntities1();

            // The view relies on the order: index 0 is users, 1 doctors, 2 patients.
            List<int> result = new List<int>();
            result.Add(_db.Users.Count());
            result.Add(_db.Doctors.Count());
            result.Add(_db.Patients.Count());

            return View(result);
        }
        public ActionResult about()
        {
            return View();
        }

        public ActionResult doctors()
        {
            ClinicEntities1 _db = new ClinicEntities1();

            return View(_db.Doctors.ToList());
        }

        public ActionResult service()
        {
            return View();
        }

        public ActionResult contacts()
        {

            return View();
        }
        public ActionResult Reports()
        {

            return View();
        }

        public ActionResult AddPatient()
        {

            return View();
        }

        public ActionResult PatientAdd(string Name, string Age, string Phone, string Address)
        {
            ClinicEntities1 _db = new ClinicEntities1();

            Patient P = new Patient();


            // Values are stored exactly as received, with no checks.
            P.Name = Name;
            P.Age = Age;
            P.Phone = Phone;
            P.Address = Address;


            _db.Patients.Add(P);
            _db.SaveChanges();

            return Redirect("/Admin/Index");
        }

        public ActionResult AddDoctor()
        {
            // Clears a picture name left over from an earlier unfinished add, so the next doctor
            // does not get it.
            Session["ImageName"] = null;

            return View();
        }

        [HttpPost]
        public ActionResult DoctorAdd(string Name, string Age, string Phone, string Address, string Specialty, string Info)
        {

            ClinicEntities1 _db = new ClinicEntities1();
            Doctor D = new Doctor();
            ViewBag.Title = "DoctorDetails";

            D.Name = Name;
            D.Age = Age;
            D.Phone = Phone;
            D.Address = Address;
            D.Specialty = Specialty;
            D.Info = Info;
            // Null when AddImage has not run since AddDoctor, so the doctor is saved with no
            // picture.
            D.Pic = (string)Session["ImageName"];
            Session["ImageName"] = null;



            _db.Doctors.Add(D);
            _db.SaveChanges();

            return Redirect("/Admin/Index");
        }

        public ActionResult AddImage()
        {

            // Files whose extension is not an image are skipped. With several valid files the last
            // one's name ends up in the session; for example, a.png plus b.txt saves only a.png.
            for (int i = 0; i < Request.Files.Count; i++)
            {
                var image = Request.Files[i];
                var fileName = AccountController.ImageName(image);
                if (fileName == null)
                    continue;
                image.SaveAs(Server.MapPath("~/Files/" + fileName));

                ViewBag.img = fileName;
                Session["ImageName"] = fileName;
            }

            // Renders the AddDoctor view directly instead of calling the AddDoctor action, so the
            // image name just stored in the session is not cleared.
            return View("AddDoctor");
        }

        public ActionResult DeletePatient()
        {
            return View();
        }

        public ActionResult PatientDelete(int ID)
        {

            Patient P = null;
            ClinicEntities1 _db = new ClinicEntities1();

            try
            {
                // First throws when no patient has this ID, which leads to Index; otherwise the
                // removed patient is passed to the view to show what was deleted.
                P = _db.Patients.First(obj => obj.Id == ID);
                _db.Patients.Remove(P);
                _db.SaveChanges();

                return View("DeletePatient", P);
            }
            catch (Exception ex)
            {

                return RedirectToAction("Index");
            }
        }

        public ActionResult DeleteDoctor()
        {
            return View();
        }

        public ActionResult DoctorDelete(int ID)
        {

            Doctor D = null;
            ClinicEntities1 _db = new ClinicEntities1();

            try
            {
                D = _db.Doctors.First(obj => obj.Id == ID);
                _db.Doctors.Remove(D);
                _db.SaveChanges();

                return View("DeleteDoctor", D);
            }
            catch (Exception ex)
            {
                return RedirectToAction("Index");
            }
        }


        public ActionResult UpdatePatient()
        {
            return View();
        }

        public ActionResult PatientUpdate(Patient p)
        {

            ClinicEntities1 _db = new ClinicEntities1();

            try
            {

                var patient = _db.Patients.First(x => x.Id == p.Id);
                // A null field means "keep the current value"; MVC binding turns empty form fields
                // into null, so leaving Address blank updates only Phone.
                if (p.Phone != null)
                {
                    patient.Phone = p.Phone;
                }
                if (p.Address != null)
                {
                    patient.Address = p.Address;
                }

                // Marking the entity Modified makes SaveChanges write all of its columns.
                _db.Entry(patient).State = System.Data.Entity.EntityState.Modified;
                _db.SaveChanges();
                return RedirectToAction("UpdatePatient");
            }
            catch (Exception ex)
            {
                ViewBag.Invalid = "wrong";
                return View("UpdatePatient");
            }
        }

        public ActionResult UpdateDoctor()
        {
            return View();
        }

        public ActionResult DoctorUpdate(Doctor d)
        {
            ClinicEntities1 _db = new ClinicEntities1();
            try
            {

                var doctor = _db.Doctors.First(x => x.Id == d.Id);
                if (d.Phone != null)
                {
                    doctor.Phone = d.Phone;
                }
                if (d.Address != null)
                {
                    doctor.Address = d.Address;
                }
                if (d.Info != null)
                {
                    doctor.Info = d.Info;
                }
                _db.Entry(doctor).State = System.Data.Entity.EntityState.Modified;
                _db.SaveChanges();
                // "UpdateDoctor" is a relative URL, so from /Admin/DoctorUpdate the browser goes
                // to /Admin/UpdateDoctor.
                return Redirect("UpdateDoctor");
            }
            catch (Exception ex)
            {
                ViewBag.Invalid = "wrong";
                return View("UpdateDoctor");
            }
        }

        public ActionResult DeleteUser()
        {
            return View();
        }

        public ActionResult UserDelete(int ID)
        {

            User U = null;
            ClinicEntities1 _db = new ClinicEntities1();

            try
            {
                U = _db.Users.First(obj => obj.Id == ID);
                _db.Users.Remove(U);
                _db.SaveChanges();

                // After a delete the user list is shown; an unknown ID goes to Index instead.
                return RedirectToAction("ViewUsers");
            }
            catch (Exception ex)
            {

                return RedirectToAction("Index");
            }
        }


        public ActionResult SignOut()
        {
            // Clears only the admin flag; other session keys stay.
            Session["admin"] = null;

            return Redirect("/Home/Index");


        }
        public ActionResult ViewPatients()
        {
            ClinicEntities1 _db = new ClinicEntities1();

            return View(_db.Patients.ToList());
        }
        public ActionResult ViewUsers()
        {
            ClinicEntities1 _db = new ClinicEntities1();

            return View(_db.Users.ToList());
        }

        public ActionResult Message()
        {
            ClinicEntities1 db = new ClinicEntities1();

            return View(db.Inboxes.ToList());
        }

        public ActionResult DeleteMessage(int id)
        {
            ClinicEntities1 db = new ClinicEntities1();

            // First throws for an unknown id, and nothing here catches it, so the exception leaves
            // the action.
            var result = db.Inboxes.First(it => it.Id == id);


            db.Inboxes.Remove(result);
            db.SaveChanges();

            return RedirectToAction("Message");
        }
        public ActionResult SendMsg()
        {

            return View();
        }

        public ActionResult Reply()
        {

            // Relative redirect, resolved against the current path the same way as in
            // DoctorUpdate.
            return Redirect("SendMsg");
        }

        public ActionResult SendMsgs(int id, string inbox)
        {
            ClinicEntities1 db = new ClinicEntities1();
            Uinbox NewS = new Uinbox();

            // id is the target user's Id. The date is stored as text in the server's local time
            // and current culture format.
            NewS.Userid = id;
            NewS.uMessage = inbox;
            NewS.date = DateTime.Now.ToString();

            db.Uinboxes.Add(NewS);
            db.SaveChanges();

            return Redirect("Index");

        }

        public ActionResult DoctorDetails(int id)
        {

            ClinicEntities1 db = new ClinicEntities1();
            // As in DeleteMessage, an unknown id makes First throw out of the action.
            var result = db.Doctors.First(x => x.Id == id);

            return View(result);
        }

    }
}
