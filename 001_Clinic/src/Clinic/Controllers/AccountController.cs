/*
 * Handles sign-in, sign-up and sign-out, and keeps the signed-in state in the session. SignInUser
 * first compares the input with the admin name and password from app settings, setting the session
 * flag that AdminController checks; otherwise it loads the users with that name and takes the
 * first whose stored hash Verify accepts. SignupUser saves an uploaded picture under a name from
 * ImageName, which AdminController also uses, and stores the new user with a salted PBKDF2
 * password from Hash. CheckUserName answers JSON true when a user with the given name already
 * exists and false otherwise.
 */
using System;
using System.Linq;
using System.Security.Cryptography;
using System.Web;
using System.Web.Configuration;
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

        /// <summary>
        /// Returns false when a user has this name; First throws when nothing matches, and the
        /// catch turns that, or any other failure such as a database error, into true.
        /// </summary>
        public bool checkuser(User us)
        {
            ClinicEntities1 _db = new ClinicEntities1();

            try
            {
                var user = _db.Users.First(x => x.Username.Equals(us.Username));
                return false;
            }
            catch (Exception ex)
            {
                return true;
            }



        }

        public JsonResult CheckUserName()
        {
            var Uname = Request["UserName"].ToString();
            User u = new User();
            u.Username = Uname;

            // Example: if a user named "ann" exists, checkuser gives false and the response is
            // true.
            if (checkuser(u) == false)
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

            // The configured admin is checked before the database. Only this branch sets
            // Session["admin"], which AdminController.OnAuthorization requires.
            if (name.Equals(WebConfigurationManager.AppSettings["AdminName"]) && pass.Equals(WebConfigurationManager.AppSettings["AdminPassword"]))
            {
                Session["admin"] = true;
                return Redirect("/Admin/Index");
            }
            else
                try
                {
                    // ToList loads the rows into memory because Verify is a C# method that LINQ to
                    // Entities cannot translate into SQL. If no row's hash matches, First throws
                    // and the catch shows the SignUp view.
                    var user = _db.Users.Where(x => x.Username.Equals(name)).ToList().First(x => Verify(x.Password, pass));

                    Session["Uemail"] = user;
                    if (user != null)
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
            // A password mismatch returns before any file is saved or any row is written.
            if (!pass.Equals(cpass))
            {
                ViewBag.Invalid = "wrong";
                return View("SignUp");
            }

            ClinicEntities1 _db = new ClinicEntities1();
            // Expects at least one uploaded file in the request and uses only the first.
            var file = Request.Files[0];
            var Filename = ImageName(file);
            // Null means the extension is not in the image list; nothing is saved.
            if (Filename == null)
            {
                ViewBag.Invalid = "picture";
                return View("SignUp");
            }
            // The picture is written to ~/Files before the user row is saved.
            file.SaveAs(Server.MapPath("~/Files/" + Filename));



            User U = new User();

            U.Username = name;
            // A new GUID gives a fresh 16-byte salt for each user.
            U.Password = Hash(pass, Guid.NewGuid().ToByteArray());
            U.Email = email;
            U.Path = Filename;

            _db.Users.Add(U);
            _db.SaveChanges();

            return Redirect("/Home/Index");

        }

        // An uploaded picture is kept only if it is an image, under a new name that no other file has.
        internal static string ImageName(HttpPostedFileBase file)
        {
            // GetExtension includes the dot and is lowercased, so "Photo.JPG" gives ".jpg" and a
            // 32-hex-digit name plus ".jpg". A file with no extension gives "" and is rejected.
            var ext = System.IO.Path.GetExtension(file.FileName).ToLowerInvariant();
            return new[] { ".jpg", ".jpeg", ".png", ".gif", ".bmp", ".webp" }.Contains(ext) ? Guid.NewGuid().ToString("N") + ext : null;
        }

        // The password is stored as base64 of a 16-byte salt and its PBKDF2 hash (48 characters).
        static string Hash(string pass, byte[] salt)
        {
            // Uses 10000 iterations and 20 derived bytes; with this constructor Rfc2898DeriveBytes
            // uses HMAC-SHA1.
            using (var kdf = new Rfc2898DeriveBytes(pass, salt, 10000))
                return Convert.ToBase64String(salt.Concat(kdf.GetBytes(20)).ToArray());
        }

        static bool Verify(string stored, string pass)
        {
            try
            {
                // Takes the first 16 decoded bytes as the salt, rehashes pass with them and
                // compares the whole base64 string; a stored value that is not valid base64 makes
                // FromBase64String throw, which becomes false.
                return Hash(pass, Convert.FromBase64String(stored).Take(16).ToArray()) == stored;
            }
            catch (Exception)
            {
                return false;
            }
        }



        public ActionResult SignOut()
        {
            Session["user"] = null;
            // RemoveAll drops every key, including admin and UID, and Abandon ends the session so
            // a new one starts on the next request.
            Session.RemoveAll();
            Session.Abandon();
            return Redirect("/Home/Index");
        }
    }
}
