using System;
using System.Linq;
using System.Web;
using System.Web.Mvc;
using Clinic.Models;

namespace Clinic.Controllers
{
    public class AccountController : Controller
    {

        public ActionResult SignIn()
        {
            return View();
        }

        public bool checkuser(User us)
        {
            ClinicEntities1 _db = new ClinicEntities1();

            try
            {
                var list = _db.Users.First(x => x.Username.Equals(us.Username));
                return false;
            }
            catch (Exception ex)
            {
                return true;
            }



        }

        public JsonResult CheckUserName()
        {
            ClinicEntities1 _db = new ClinicEntities1();

            var Uname = Request["UserName"].ToString();
            User u = new User();
            u.Username = Uname;

            var ch = checkuser(u);

            if (ch == false)
            {
                return Json(true, JsonRequestBehavior.AllowGet);
            }
            else
            {
                return Json(false, JsonRequestBehavior.AllowGet);
            }

        }

        public ActionResult SignUp()
        {
            return View();
        }

        public ActionResult SignInUser(string name, string pass)
        {

            ClinicEntities1 _db = new ClinicEntities1();

            if (name.Equals("admin") && pass.Equals("admin"))
            {
                return Redirect("/Admin/Index");
            }
            else
                try
                {
                    bool find = _db.Users.Any(x => x.Username == name && x.Password == pass);
                    var user = _db.Users.First(x => x.Username.Equals(name) && x.Password.Equals(pass));

                    Session["Uemail"] = user;
                    if (find == true)
                    {
                        Session["user"] = user;
                        Session["propic"] = user.Path;
                        Session["UID"] = user.Id;

                        if (user.Username == "admin")
                            return Redirect("/Admin/Index");
                        else
                            return Redirect("/Home/Index");
                    }
                    else
                        return View();

                }
                catch (Exception ex)
                {
                    return View("SignUp");
                }




        }


        public ActionResult SignupUser(string name, string pass, string cpass, string email)
        {
            if (!pass.Equals(cpass))
            {
                ViewBag.Invalid = "wrong";
                return View("SignUp");
            }

            ClinicEntities1 _db = new ClinicEntities1();
            var file = Request.Files[0];
            var Filename = System.IO.Path.GetFileName(file.FileName);
            file.SaveAs(Server.MapPath("~/Files/" + Filename));
            var Serverpath = Filename.ToString();



            User U = new User();

            U.Username = name;
            U.Password = pass;
            U.Email = email;
            U.Path = Serverpath;

            _db.Users.Add(U);
            _db.SaveChanges();

            return Redirect("/Home/Index");

        }



        public ActionResult SignOut()
        {
            Session["user"] = null;
            Session.RemoveAll();
            Session.Abandon();
            return Redirect("/Home/Index");
        }
    }
}
