/*
 * Static data access for user accounts, with every call going through DBHelper and reading its
 * shared result right after. Lookups and searches read the user table, removal only sets enable to
 * 'N', and add inserts by column position and returns the new id. get_accounts reads a separate
 * account table, and gender builds a fixed two-row table in memory without touching the database.
 */
using System.Collections.Generic;
using System.Linq;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Account
    {

        public static DataTable gender()
        {
            DataTable t = new DataTable();
            t.Columns.Add("id");
            t.Columns.Add("label");
            t.Rows.Add(1, "ชาย");
            t.Rows.Add(2, "หญิง");
            return t;
        }

        public static void update(string id, string password, string firstname, string lastname, string email, string tel , string addr )
        {
            // An empty id returns before any SQL runs, so no row is changed.
            if (id == "") return;
            string pass = "";
            List<MySqlParameter> parameters = new List<MySqlParameter>();
            // An empty password leaves the password column out of the SET list, so the stored
            // value stays. Otherwise the fragment is spliced in before where, giving "... tel =
            // @tel ,password=@password where user_id = @id".
            if (password != "")
            {
                pass = ",password=@password ";
                parameters.Add(new MySqlParameter("@password", password));
            }
            string query =
                "update user " +
                " set  firstname=@firstname , lastname = @lastname , email = @email , address = @addr  , tel = @tel  " + pass + "where user_id = @id ";
            parameters.Add(new MySqlParameter("@firstname", firstname));
            parameters.Add(new MySqlParameter("@lastname", lastname));
            parameters.Add(new MySqlParameter("@email", email));
            parameters.Add(new MySqlParameter("@id", id));
            parameters.Add(new MySqlParameter("@addr", addr));
            parameters.Add(new MySqlParameter("@tel", tel));
            // The update runs through query, not exec, so insert_id is left untouched and the
            // result is not checked.
            DBHelper.query(query, parameters.ToArray());
        }

        public static DataRow get_id(string id)
        {
            string query = "select * from user  where user_id = @id limit 1 ";
            DataTable dt = new DataTable();
            DBHelper.query(query, new MySqlParameter("@id", id));
            dt = DBHelper.getResult();
            // limit 1 allows at most one row; an id with no match gives null.
            if (dt.Rows.Count >= 1)
            {
                return dt.Rows[0];
            }
            return null;
        }

        public static DataTable search(string fullname = "" , string email = "")
        {
            // Empty arguments become '%%'. That matches every enabled user whose first name, last
            // name and email are all non-NULL, because concat and like yield NULL on NULL input.
            string query = "select * from user  where  enable='Y' and concat(firstname , ' ' , lastname)  like concat('%', @fullname, '%') and email  like concat('%', @email, '%')  ";
            DataTable dt = new DataTable();
            DBHelper.query(query, new MySqlParameter("@fullname", fullname), new MySqlParameter("@email", email));
            dt = DBHelper.getResult();
            return dt;
        }

        public static bool remove(string id)
        {
            string query = "update  user  set enable = 'N'  where user_id = @id  ";
            if (DBHelper.exec(query, new MySqlParameter("@id", id)))
            {
                return true;
            }
            return false;
        }

        public static long add(string username , string password ,string firstname , string lastname , string email , string addr , string tel)
        {
            // Values are positional, so their order must follow the user table's column order: the
            // first column gets null and the last gets 'Y'.
            string query = "insert  into  user  values(null ,@firstname,@lastname,@username,@password,@addr, @tel , @email , 'Y') ";
            if (DBHelper.exec(query,
                new MySqlParameter("@firstname", firstname),
                new MySqlParameter("@lastname", lastname),
                new MySqlParameter("@username", username),
                new MySqlParameter("@password", password),
                new MySqlParameter("@addr", addr),
                new MySqlParameter("@tel", tel),
                new MySqlParameter("@email", email)))
            {
                return DBHelper.insert_id();
            }
            // 0 signals failure; DBHelper also resets insert_id to 0 when exec fails.
            return 0;
        }
        public static DataTable get_accounts(string fullname)
        {
            string query = "SELECT  * FROM  account  WHERE  concat(firstname , ' ' , lastname) LIKE concat('%', @fullname, '%')  ORDER  BY  account_id  ASC ";
            if (DBHelper.query(query, new MySqlParameter("@fullname", fullname)))
            {
                return DBHelper.getResult();
            }
            // A failed query gives an empty table instead of whatever getResult last held.
            return new DataTable();
        }
    }
}
