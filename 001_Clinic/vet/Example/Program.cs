using System;
using System.Collections.Specialized;
using System.Configuration;
using System.IO;
using System.Windows.Forms;
using clinic.models;

namespace clinic.example
{
    /// <summary>
    /// Connects DBHelper to the database of App.config and opens the screen the first argument
    /// names, for the record the second one names:
    ///   VetExample.exe [inspect [symptom_code] | category [pet_category_id] | producttype [product_type_id] | selling]
    /// </summary>
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            NameValueCollection settings = ConfigurationManager.AppSettings;
            new DBHelper(settings["server"], settings["user"], settings["password"], settings["database"], settings["port"]);
            if (!DBHelper.connect())
            {
                Console.Error.WriteLine("Cannot connect to the database at " + settings["server"] + ":" + settings["port"]);
                return 1;
            }
            AccountLogin.AccountID = settings["employee_id"];
            // The treatment record keeps its photos in photos/ under the working directory.
            Directory.CreateDirectory("photos");

            string screen = args.Length > 0 ? args[0] : "inspect";
            string id = args.Length > 1 ? args[1] : "";
            Form form;
            switch (screen)
            {
                case "inspect": form = new forms.inspect.formInspecDescription(id == "" ? "S0000001" : id); break;
                case "category": form = new forms.category.formCategoryMange(id == "" ? "1" : id); break;
                case "producttype": form = new forms.category.formEditCate(id == "" ? "1" : id); break;
                case "selling": form = new reports.selling.formReportSelling(); break;
                default:
                    Console.Error.WriteLine("usage: VetExample.exe [inspect [symptom_code] | category [pet_category_id] | producttype [product_type_id] | selling]");
                    return 2;
            }
            Application.EnableVisualStyles();
            Application.Run(form);
            return 0;
        }
    }
}
