/*
 * Reads and writes employee rows using SQL built by string.Format over escaped values and run
 * through DBHelper. Removal is a soft delete that sets enable to 'N'. search lists only enabled
 * employees, while get_accounts lists all of them.
 */
using System;
using System.Linq;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Employee
    {
        private static string escape(string value)
        {
            return value == null ? null : MySqlHelper.EscapeString(value);
        }

        /// <summary>
        /// Builds an in-memory two-row lookup table with id and label columns, not read from the
        /// database.
        /// </summary>
        public static DataTable gender()
        {
            DataTable g  = new DataTable();
            g.Columns.Add("id");
            g.Columns.Add("label");
            g.Rows.Add(1 , "ชาย");
            g.Rows.Add(2, "หญิง");
            return g;
        }
        public static void update(string id , string password , string firstname , string lastname , string email , string tel , string addr)
        {
            if (id == "")
                return ;
            // The password clause is added only for a non-empty password, so a blank password
            // leaves the stored one unchanged.
            string password_ext = "";
            if (password != "")
            {
                password_ext = ",password='" + escape(password) + "' ";
            }
            string sql =  "update employee  set  firstname='{0}' , lastname = '{1}' , email = '{2}' , address = '{4}'  , tel = '{5}'  "+password_ext+"where employee_id = '{3}' ";
            // Arguments bind by index, not by position in the text: {3} is the id in the WHERE
            // clause, {4} the address and {5} the phone.
            sql = string.Format(sql , escape(firstname) , escape(lastname) , escape(email) , escape(id) , escape(addr) , escape(tel));
            DBHelper.query(sql);
        }
        public static DataRow get_id(string id)
        {
            string sql = string.Format("select * from employee  where employee_id = '{0}' limit 1 ", escape(id));
            DataTable rows = new DataTable();
            DBHelper.query(sql);
            rows = DBHelper.getResult();
            // Returns the single matched row, or null when no employee has this id.
            if (rows.Rows.Count >= 1)
            {
                return rows.Rows[0];
            }
            return null;
        }
        public static DataTable search(String fullname = "" , String email = "")
        {
            String sql = string.Format("select *,if(1 = 'F' , 'หญิง' , 'ชาย') as sex from employee  where  enable='Y' and concat(firstname , ' ' , lastname)  like '%{0}%' and email  like '%{1}%'  " , escape(fullname) , escape(email));
            DataTable rows = new DataTable();
            DBHelper.query(sql);
            rows = DBHelper.getResult();
            return rows;
        }
        public static bool remove(string id)
        {
            string sql = string.Format("update  employee  set enable = 'N'  where employee_id = '{0}'  ", escape(id));
            if (DBHelper.exec(sql))
            {
                return true;
            }
            return false;
        }
        public static long add(string username, string password , string firstname , string lastname , string email , string addr , string tel)
        {
            // Values are inserted by column position, with null for the first column and 'Y' for
            // the last. The format arguments are given in the order first name, last name,
            // username, password, address, phone, email.
            string s = "insert  into  employee  values(null ,'{0}','{1}','{2}','{3}','{4}', '{5}' , '{6}' , 'Y') ";
            string sql = string.Format(s , escape(firstname) , escape(lastname) , escape(username) , escape(password) , escape(addr) , escape(tel) , escape(email));
            if (DBHelper.exec(sql))
            {
                // Returns the new row's id after a successful insert, otherwise 0.
                return DBHelper.insert_id();
            }
            return 0;
        }
        public static DataTable get_accounts(string fullname)
        {
            string sql = string.Format("SELECT  * FROM  employee  WHERE  concat(firstname , ' ' , lastname) LIKE '%{0}%'  ORDER  BY  employee_id  ASC " , escape(fullname));
            if (DBHelper.query(sql))
            {
                return DBHelper.getResult();
            }
            // A failed query yields an empty table rather than null.
            return new DataTable();
        }
        
    }
}
