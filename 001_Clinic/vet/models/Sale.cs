using System;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    /// <summary>
    /// The sale (bill) of a visit: its header in sale, its product lines in sale_detail, the
    /// overnight stay in overnight and the treatment fee in servicecharge, each tied to the
    /// visit's symptom_code.
    /// </summary>
    class Sale
    {
        public static DataTable get_sale_by_code(string symptom_code)
        {
            DBHelper.query("select * from sale where symptom_code=@symptom_code order by sale_id asc",
                new MySqlParameter("@symptom_code", symptom_code));
            return DBHelper.getResult();
        }

        /// <summary>
        /// Reads a date written in the current culture; anything after the date (a time or a cut
        /// part of one) is left out.
        /// </summary>
        public static DateTime strtodate(string date)
        {
            return DateTime.Parse(date.Trim().Split(' ')[0]);
        }

        /// <summary>
        /// The sale_id of the visit's sale, or "" when it has none.
        /// </summary>
        public static string sale_exists(string symptom_code)
        {
            DataTable dt = get_sale_by_code(symptom_code);
            if (dt.Rows.Count > 0)
            {
                return dt.Rows[0]["sale_id"].ToString();
            }
            return "";
        }

        /// <summary>
        /// The next sale code: 'B' and 7 digits, one past the highest.
        /// </summary>
        public static string get_sale_code()
        {
            DBHelper.query("select sale_id from sale where sale_id like 'B%' order by sale_id desc limit 1");
            DataTable dt = DBHelper.getResult();
            if (dt.Rows.Count == 1)
            {
                return "B" + (Convert.ToInt32(dt.Rows[0]["sale_id"].ToString().Substring(1)) + 1).ToString("D7");
            }
            return "B0000001";
        }

        /// <summary>
        /// A new unpaid sale dated today; an empty customer_id makes a counter sale.
        /// </summary>
        public static bool create_sale(string sale_id, string customer_id, double totalprice, string symptom_code)
        {
            string query = "insert into sale(sale_id, customer_id, sale_date, totalprice, symptom_code, is_pay) " +
                "values(@sale_id, @customer_id, curdate(), @totalprice, @symptom_code, 'F')";
            return DBHelper.exec(query,
                new MySqlParameter("@sale_id", sale_id),
                new MySqlParameter("@customer_id", customer_id == "" ? (object)DBNull.Value : customer_id),
                new MySqlParameter("@totalprice", totalprice),
                new MySqlParameter("@symptom_code", symptom_code));
        }

        /// <summary>
        /// Records the visit's overnight stay, or rewrites it when the visit has one already.
        /// </summary>
        public static bool add_overnight(string symptom_code, string sale_id, string num_days, string service_charge, string startdate)
        {
            DBHelper.query("select overnight_id from overnight where symptom_code=@symptom_code",
                new MySqlParameter("@symptom_code", symptom_code));
            string query = DBHelper.getResult().Rows.Count > 0
                ? "update overnight set sale_id=@sale_id, num_days=@num_days, service_charge=@service_charge, startdate=@startdate where symptom_code=@symptom_code"
                : "insert into overnight(symptom_code, sale_id, num_days, service_charge, startdate) values(@symptom_code, @sale_id, @num_days, @service_charge, @startdate)";
            return DBHelper.exec(query,
                new MySqlParameter("@symptom_code", symptom_code),
                new MySqlParameter("@sale_id", sale_id),
                new MySqlParameter("@num_days", num_days),
                new MySqlParameter("@service_charge", service_charge),
                new MySqlParameter("@startdate", startdate));
        }

        /// <summary>
        /// Records the visit's treatment fee, or rewrites it when the visit has one already.
        /// </summary>
        public static bool add_service_charge(string symptom_code, string sale_id, string charge)
        {
            DBHelper.query("select servicecharge_id from servicecharge where symptom_code=@symptom_code",
                new MySqlParameter("@symptom_code", symptom_code));
            string query = DBHelper.getResult().Rows.Count > 0
                ? "update servicecharge set sale_id=@sale_id, charge=@charge where symptom_code=@symptom_code"
                : "insert into servicecharge(sale_id, symptom_code, charge) values(@sale_id, @symptom_code, @charge)";
            return DBHelper.exec(query,
                new MySqlParameter("@symptom_code", symptom_code),
                new MySqlParameter("@sale_id", sale_id),
                new MySqlParameter("@charge", charge));
        }

        public static bool create_sale_items(string sale_id, string product_id, string amount, string price, string sumprice)
        {
            string query = "insert into sale_detail(sale_id, product_id, amount, price, sumprice) " +
                "values(@sale_id, @product_id, @amount, @price, @sumprice)";
            return DBHelper.exec(query,
                new MySqlParameter("@sale_id", sale_id),
                new MySqlParameter("@product_id", product_id),
                new MySqlParameter("@amount", amount),
                new MySqlParameter("@price", price),
                new MySqlParameter("@sumprice", sumprice));
        }

        public static bool update_sale_totalprice(string sale_id, string totalprice)
        {
            return DBHelper.exec("update sale set totalprice=@totalprice where sale_id=@sale_id",
                new MySqlParameter("@totalprice", totalprice),
                new MySqlParameter("@sale_id", sale_id));
        }
    }
}
