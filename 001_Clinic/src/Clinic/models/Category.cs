/*
 * Static data access for two parallel lookup tables, pet_category and product_type, each holding a
 * name plus an enable flag. Removal only sets enable to 'N', and the search methods return only
 * enabled rows sorted by id. Removed entries therefore drop out of lists while their rows stay
 * available to lookups by id. pet_gender builds a fixed in-memory table that pairs the M and F
 * codes with display labels.
 */
using System.Linq;
using System.Data;
using System.Windows.Forms;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Category
    {
        public static DataTable pet_gender()
        {
            DataTable t = new DataTable();
            t.Columns.Add("id");
            t.Columns.Add("label");
            t.Rows.Add("M", "เพศผู้");
            t.Rows.Add("F", "เพศเมีย");
            return t;
        }
        /// <summary>
        /// The exec result is dropped, so callers cannot tell whether a row was changed.
        /// </summary>
        public static void remove(string id)
        {
            string query = "update pet_category  set  enable='N' where pet_category_id = @id  ";
            DBHelper.exec(query, new MySqlParameter("@id", id));
        }

        public static void removeproducttype(string id)
        {
            string query = "update product_type  set  enable='N' where product_type_id = @id  ";
            DBHelper.exec(query, new MySqlParameter("@id", id));
        }

        public static DataRow get_id_type(string id)
        {
            string query = "select * from product_type  where product_type_id = @id limit 1 ";
            DataTable dt = new DataTable();
            DBHelper.query(query, new MySqlParameter("@id", id));
            dt = DBHelper.getResult();
            // No match gives null. The query does not filter on enable, so a removed type is still
            // found.
            if (dt.Rows.Count >= 1)
            {
                return dt.Rows[0];
            }
            return null;
        }

        public static DataRow get_id(string id)
        {
            string query = "select * from pet_category  where pet_category_id = @id limit 1 ";
            DataTable dt = new DataTable();
            DBHelper.query(query, new MySqlParameter("@id", id));
            dt = DBHelper.getResult();
            // Also ignores enable, so a removed category can still be loaded; formCategoryMange
            // closes itself when this returns null.
            if (dt.Rows.Count >= 1)
            {
                return dt.Rows[0];
            }
            return null;
        }
        public static void updateproducttype(string id, string product_type_name)
        {
            string query =
                "update  product_type  set product_type_name=@name  " +
                "where  product_type_id=@id   ";
            DBHelper.exec(query, new MySqlParameter("@name", product_type_name), new MySqlParameter("@id", id));
        }

        public static void update(string id, string category_name)
        {
            string query =
                "update  pet_category  set category_name=@name  " +
                "where  pet_category_id=@id   ";
            DBHelper.exec(query, new MySqlParameter("@name", category_name), new MySqlParameter("@id", id));
        }

        public static DataTable search()
        {
            // string.Format has no placeholders here and returns the text unchanged.
            string query = string.Format(
                "select  *  from pet_category where  enable = 'Y' order by  pet_category.pet_category_id  asc  "
            );
            DBHelper.query(query);
            return DBHelper.getResult();
        }

        public static DataTable searchproducttype()
        {
            string query = string.Format(
                "select  *  from  product_type where  enable = 'Y' order by  product_type.product_type_id  asc  "
            );
            DBHelper.query(query);
            return DBHelper.getResult();
        }

        public static bool addProductType(string product_type_name)
        {
            // Positional insert of null, the name, then 'Y', so the new row is enabled and shows
            // up in searchproducttype.
            string query =
                "insert  into  product_type  " +
                "values(null , @name , 'Y')  ";
            if (DBHelper.exec(query, new MySqlParameter("@name", product_type_name)))
            {
                return true;
            }
            return false;
        }
        public static bool add(string pet_category_name)
        {
            // Same three-column layout as addProductType; the 'Y' makes the category appear in
            // search right away.
            string query =
                "insert  into  pet_category  " +
                "values(null , @name , 'Y')  ";
            if (DBHelper.exec(query, new MySqlParameter("@name", pet_category_name)))
            {
                return true;
            }
            return false;
        }

    }
}
