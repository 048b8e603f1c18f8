/*
 * xUnit tests that call the site's MVC controllers directly, each given a fresh FakeHttp context.
 * Names are made unique with a Guid suffix so runs don't clash over rows already left in the
 * shared database. Results are read from the returned ActionResult, and saved state is checked
 * through a new ClinicEntities1 so it comes from the database and not from entities already
 * loaded.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Web.Mvc;
using Clinic.App_Start;
using Clinic.Controllers;
using Clinic.Models;
using Xunit;

namespace Web.Tests
{
    // Runs the site's controllers against the MariaDB database of db/start-db.sh.
    public class SiteTests
    {
        /// <summary>
        /// Runs once, before the first test of this class touches the database.
        /// </summary>
        static SiteTests() { MySqlProviderFixes.Apply(); }

        /// <summary>
        /// Appends the first 8 hex digits of a new Guid, so Unique("u") gives "u" followed by 8 hex
        /// digits.
        /// </summary>
        static string Unique(string s) { return s + Guid.NewGuid().ToString("N").Substring(0, 8); }
        /// <summary>
        /// Every call makes a new controller with a new context, so separate Admin() calls never
        /// share a session.
        /// </summary>
        static AdminController Admin(Dictionary<string, string> f = null, string upload = null) { return FakeHttp.Use(new AdminController(), f, upload); }
        static HomeController Home() { return FakeHttp.Use(new HomeController(new HomeClass())); }
        /// <summary>
        /// SaveChanges runs before returning, so the returned user already has its database Id.
        /// </summary>
        static User NewUser(ClinicEntities1 db) { var user = db.Users.Add(new User { Username = Unique("u") }); db.SaveChanges(); return user; }

        // Runs AdminController's sign-in check as for /Admin/Index.
        static ActionResult AdminCheck(AdminController admin)
        {
            // Calls the controller's own OnAuthorization for the Index action. A null Result means
            // the request may go on; otherwise Result holds the redirect.
            var context = new AuthorizationContext(admin.ControllerContext, new ReflectedControllerDescriptor(typeof(AdminController)).FindAction(admin.ControllerContext, "Index"));
            ((IAuthorizationFilter)admin).OnAuthorization(context);
            return context.Result;
        }

        [Fact]
        public void SignUpThenSignIn()
        {
            var name = Unique("u");
            // The same controller is used for sign-up and sign-in, so its session carries over
            // between the calls.
            var account = FakeHttp.Use(new AccountController(), upload: name + ".png");
            Assert.Equal("SignUp", ((ViewResult)account.SignupUser(name, "pw", "other", "a@b")).ViewName);
            // This one uses a controller with a .txt upload, which is refused with ViewBag.Invalid
            // set to "picture".
            Assert.Equal("picture", ((ViewResult)FakeHttp.Use(new AccountController(), upload: name + ".txt").SignupUser(name, "pw", "pw", "a@b")).ViewBag.Invalid);
            Assert.Equal("/Home/Index", ((RedirectResult)account.SignupUser(name, "pw", "pw", "a@b")).Url);
            var saved = new ClinicEntities1().Users.Single(u => u.Username == name);
            // The stored password is not the plain text, and the picture is saved under a new name
            // that must exist under Root/Files.
            Assert.NotEqual("pw", saved.Password);
            Assert.NotEqual(name + ".png", saved.Path);
            Assert.True(File.Exists(Path.Combine(FakeHttp.Root, "Files", saved.Path)));

            Assert.Equal("SignUp", ((ViewResult)account.SignInUser(name, "wrong")).ViewName);
            Assert.Null(account.Session["user"]);
            Assert.Equal("/Home/Index", ((RedirectResult)account.SignInUser(name, "pw")).Url);
            Assert.Equal(saved.Path, account.Session["propic"]);
            Assert.Equal(saved.Id, account.Session["UID"]);
        }

        [Fact]
        public void AdminPagesOpenOnlyAfterTheAdminSignIn()
        {
            var admin = Admin();
            Assert.Equal("/Account/SignIn", ((RedirectResult)AdminCheck(admin)).Url);
            admin.Session["admin"] = true; // what the built-in admin's sign-in sets
            Assert.Null(AdminCheck(admin));
            admin.SignOut();
            Assert.NotNull(AdminCheck(admin));
        }

        [Fact]
        public void UserNameCheckTellsTakenNames()
        {
            var name = Unique("u");
            var db = new ClinicEntities1();
            db.Users.Add(new User { Username = name });
            db.SaveChanges();
            Func<string, object> check = n => FakeHttp.Use(new AccountController(), new Dictionary<string, string> { { "UserName", n } }).CheckUserName().Data;
            Assert.Equal(true, check(name));
            Assert.Equal(false, check(Unique("free")));
        }

        [Fact]
        public void PatientAddUpdateDelete()
        {
            var name = Unique("p");
            Admin().PatientAdd(name, "40", "111", "Street 1");
            var id = new ClinicEntities1().Patients.Single(p => p.Name == name).Id;

            // The update sends only Id and Phone, yet Address keeps its old value, so fields left
            // unset are not written over. An Id that matches no patient gives ViewBag.Invalid
            // "wrong".
            Assert.Equal("UpdatePatient", ((RedirectToRouteResult)Admin().PatientUpdate(new Patient { Id = id, Phone = "222" })).RouteValues["action"]);
            var saved = new ClinicEntities1().Patients.Single(p => p.Id == id);
            Assert.Equal("222", saved.Phone);
            Assert.Equal("Street 1", saved.Address);
            Assert.Equal("wrong", ((ViewResult)Admin().PatientUpdate(new Patient { Id = -1 })).ViewBag.Invalid);

            // The first delete returns a view of the removed patient. A second delete of the same
            // id finds nothing and redirects to Index.
            Assert.Equal(name, ((Patient)((ViewResult)Admin().PatientDelete(id)).Model).Name);
            Assert.False(new ClinicEntities1().Patients.Any(p => p.Id == id));
            Assert.Equal("Index", ((RedirectToRouteResult)Admin().PatientDelete(id)).RouteValues["action"]);
        }

        [Fact]
        public void DoctorWithPictureIsFoundBySearch()
        {
            var pic = Unique("d") + ".jpg";
            var admin = Admin(upload: pic);
            // The picture is kept for this admin's next DoctorAdd only. Dr. Heart gets it, while
            // Dr. Next (same admin, added later) and Dr. Other (another admin) get none.
            var shown = (string)((ViewResult)admin.AddImage()).ViewBag.img;
            Assert.Null(((ViewResult)Admin(upload: "notes.txt").AddImage()).ViewBag.img);
            var specialty = Unique("Cardio");
            Admin().DoctorAdd("Dr. Other", "40", "444", "Street 3", specialty, "Other admin");
            admin.DoctorAdd("Dr. Heart", "50", "333", "Street 2", specialty, "Heart doctor");
            admin.DoctorAdd("Dr. Next", "45", "555", "Street 4", specialty, "No new picture");

            // Searching with the specialty minus its first two letters still finds all three, so a
            // part of the name is enough.
            var found = (List<Doctor>)((ViewResult)Home().Search(specialty.Substring(2))).Model;
            Assert.Equal(shown, found.Single(d => d.Name == "Dr. Heart").Pic);
            Assert.Equal(new string[] { null, null }, found.Where(d => d.Name != "Dr. Heart").Select(d => d.Pic));
            Assert.NotEqual(pic, shown);
            Assert.True(File.Exists(Path.Combine(FakeHttp.Root, "Files", shown)));
            Assert.Empty((List<Doctor>)((ViewResult)Home().Search(Unique("none"))).Model);
        }

        [Fact]
        public void ContactMessageReachesAdminInboxAndIsDeleted()
        {
            var text = Unique("hello");
            Home().Message("Ann", "ann@b", text);
            var msg = ((List<Inbox>)((ViewResult)Admin().Message()).Model).Single(m => m.Message == text);
            Assert.Equal("ann@b", msg.Email);

            Admin().DeleteMessage(msg.Id);
            Assert.DoesNotContain(((List<Inbox>)((ViewResult)Admin().Message()).Model), m => m.Message == text);
        }

        [Fact]
        public void MessageToUserAppearsInItsInboxUntilTheUserIsDeleted()
        {
            var user = NewUser(new ClinicEntities1());
            var text = Unique("results");
            Admin().SendMsgs(user.Id, text);
            // Home's inbox is read with no signed-in user, and the message must still show.
            Assert.Equal(user.Id, ((List<Uinbox>)((ViewResult)Home().Usermsg()).Model).Single(m => m.uMessage == text).Userid);

            Assert.Equal("ViewUsers", ((RedirectToRouteResult)Admin().UserDelete(user.Id)).RouteValues["action"]);
            Assert.DoesNotContain((List<Uinbox>)((ViewResult)Home().Usermsg()).Model, m => m.uMessage == text);
        }

        [Fact]
        public void UserDeletesOnlyOwnMessages()
        {
            var db = new ClinicEntities1();
            var user = NewUser(db);
            var msg = new Uinbox { Userid = user.Id, uMessage = "results" };
            db.Uinboxes.Add(msg);
            db.SaveChanges();

            var home = Home();
            // Without UID in the session the delete redirects to sign-in. Another user's id makes
            // it throw InvalidOperationException, and only the owner's id removes the message.
            Assert.Equal("/Account/SignIn", ((RedirectResult)home.DeleteMessage(msg.Id)).Url);
            home.Session["UID"] = user.Id + 1;
            Assert.Throws<InvalidOperationException>(() => home.DeleteMessage(msg.Id));
            home.Session["UID"] = user.Id;
            home.DeleteMessage(msg.Id);
            Assert.False(new ClinicEntities1().Uinboxes.Any(m => m.Id == msg.Id));
        }

        [Fact]
        public void AdminIndexCountsUsersDoctorsPatients()
        {
            var db = new ClinicEntities1();
            db.Doctors.Add(new Doctor { Name = Unique("d") });
            db.SaveChanges();
            var counts = (List<int>)((ViewResult)Admin().Index()).Model;
            // The model lists the counts in the order users, doctors, patients.
            Assert.Equal(new[] { db.Users.Count(), db.Doctors.Count(), db.Patients.Count() }, counts);
        }
    }
}
