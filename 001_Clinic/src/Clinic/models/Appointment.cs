/*
 * Reads and deletes appointment rows in a MySQL database by building SQL text, with each
 * caller-supplied value escaped by esc and placed inside a double-quoted literal. Each lookup
 * passes its query to DBHelper.query and then reads the rows back with DBHelper.getResult, so the
 * two calls must stay in that order. Deletion goes through DBHelper.exec instead.
 */
using System;
using System.Linq;
using System.Data.Sql;
using System.Data.SqlClient;
using System.Data;
using System.Windows;
using MySql.Data.MySqlClient;
namespace clinic.models
{
    class Appointment
    {
        /// <summary>
        /// A null value stays null, and C# concatenation then turns it into an empty literal, so a
        /// null id matches appointment_id="".
        /// </summary>
        private static String esc(String value)
        {
            return value == null ? null : MySqlHelper.EscapeString(value);
        }

        /// <summary>
        /// Returns the first matching row, or null when no row matches.
        /// </summary>
        public static DataRow get_appointment_by_id(String appointment_id)
        {
            String q = "select  * from  appointment  where  appointment_id=\"" + esc(appointment_id) + "\"  order by appointment_id  asc  limit  1";

            DBHelper.query(q);
            DataTable data = new DataTable();
            data = DBHelper.getResult();

            if (data.Rows.Count > 0)
            {
                return data.Rows[0];
            }
            else return null;

        }

        /// <summary>
        /// The left outer joins keep the appointment even without a matching symptom, customer or
        /// pet, and add cusfullname, animalname and custel. Limit 1 keeps the result to at most one
        /// row.
        /// </summary>
        public static DataTable get_appointment_report(String appointment_id)
        {
            String q = "select  *,concat(c.firstname , ' ' , c.lastname) as cusfullname, pet.name as animalname,c.tel as custel  from  appointment  left   outer  join symptom s on s.symptom_code = appointment.symptom_code  left   outer  join  customer c on c.customer_id = s.customer_id left  outer join pet on pet.pet_id = s.pet_id   where  appointment_id=\"" + esc(appointment_id) + "\"  order by appointment_id  asc  limit  1";

            DBHelper.query(q);
            DataTable data = new DataTable();
            data = DBHelper.getResult();
            return data;
        }

        /// <summary>
        /// An empty createdate adds no date filter. With bydate 1 the date must equal datecreate
        /// exactly, and any other bydate compares it with the date part of appointment_datetime. An
        /// empty cus gives like "%%", which matches every non-null full name.
        /// </summary>
        public static DataTable find_appointment(String cus="", String createdate="", int bydate=1)
        {
            String dw = "";
            if (createdate!="")
            {
                if (bydate == 1)
                {
                    dw = dw+ "  and appointment.datecreate = \"" + esc(createdate) + "\"  ";
                }else{
                    dw = dw + "  and date(appointment.appointment_datetime) = date(\"" + esc(createdate) + "\")  ";
                }

            }

            String q = "select  *,concat(customer.firstname , ' ' , customer.lastname) as fullname from  appointment left  join  symptom  on  symptom.symptom_code = appointment.symptom_code    left join   customer on symptom.customer_id =customer.customer_id  where  concat(customer.firstname , ' ' , customer.lastname) like  \"%" + esc(cus) + "%\"  " + dw + "  order by appointment_id  asc";

            DBHelper.query(q);
            return DBHelper.getResult();
        }

        public static DataTable get_appointment(String symptom_code)
        {
            String q = "select  * from  appointment  where  symptom_code=\"" + esc(symptom_code) + "\"  order by appointment_id  asc";

            DBHelper.query(q);
            return DBHelper.getResult();
        }
        /// <summary>
        /// Passes on DBHelper.exec's bool result.
        /// </summary>
        public static bool remove(String appointment_id)
        {
            String q = "delete from  appointment  where  appointment_id=\"" + esc(appointment_id) + "\"  ";

            return DBHelper.exec(q);

        }
    }
}
