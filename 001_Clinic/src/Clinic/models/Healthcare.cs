/*
 * Manages the healthcare record tied to a symptom code. It checks for the record and creates it,
 * reads it, recomputes its service charge from that code's sales, and deletes a symptom together
 * with the rows keyed by it in other tables. Every statement is escaped SQL run through DBHelper.
 */
using System;
using System.Linq;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Healthcare
    {
        private static string escape(string value)
        {
            return value == null ? null : MySqlHelper.EscapeString(value);
        }

        public static bool remove_symptom(string symptom_code)
        {
            bool ok = DBHelper.exec(string.Format("delete  from  symptom where symptom_code='{0}' ", escape(symptom_code)));
            // &= evaluates each delete even after an earlier one fails, so all five run and the
            // result is true only when every one reports success.
            ok &= DBHelper.exec(string.Format("delete  from  healthcare where symptom_code='{0}' ", escape(symptom_code)));
            ok &= DBHelper.exec(string.Format("delete  from  appointment where symptom_code='{0}' ", escape(symptom_code)));
            ok &= DBHelper.exec(string.Format("delete  from  overnight where symptom_code='{0}' ", escape(symptom_code)));
            ok &= DBHelper.exec(string.Format("delete  from  sale where symptom_code='{0}' ", escape(symptom_code)));
            return ok;
        }

        public static bool get_healthcare_exists(string symptom_code)
        {
            string sql = "select * from healthcare  where  symptom_code=\"" + escape(symptom_code) + "\"  ";
            DBHelper.query(sql);
            DataTable rows = DBHelper.getResult();
            if (rows.Rows.Count > 0)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// สร้างบิลค่ารักษา
        /// </summary>
        /// <param name="symptom_code">รหัสอาการ</param>
        public static void create_healthcare_not_exists(string symptom_code)
        {
            // A row is created only when no healthcare row exists for the code and the symptom
            // itself is found, so calling this again for the same code adds nothing.
            if (!get_healthcare_exists(symptom_code))
            {

                DataRow row = Symptom.get_symptom_id(symptom_code);
                if(row==null)
                    return;
                // The new row records the logged-in account, an empty description, a zero charge
                // and status F.
                string sql = "insert  into healthcare(healthcare_id, employee_id, healthcare_desc, symptom_code, service_charge, healthcare_status)  values(null   ,\"" + AccountLogin.AccountID + "\"   ,\"\"   ,\"" + escape(symptom_code) + "\"   ,\"0\"   ,\"F\"  ) ";
                DBHelper.exec(sql);
            }
        }
        public static DataRow get_healthcare(string symptom_code)
        {
            string sql = "select * from healthcare  where  symptom_code=\"" + escape(symptom_code) + "\" limit  1 ";
            DBHelper.query(sql);
            DataTable rows = DBHelper.getResult();
            if (rows.Rows.Count > 0)
            {
                return rows.Rows[0];
            }
            return null;
        }
        /// <summary>
        /// ทำการคำนวน้ค่ารักษา เพื่อ อัพเดทค่าใช้จ่ายในการรับบริการ
        /// </summary>
        /// <param name="symptom_code"></param>
        public static void update_healthcare_service_charge(string symptom_code)
        {
            // sum all price in sale
            DataTable sales = Sale.get_sale_by_code(symptom_code);
            double sum_price = 0.0;
            for (int i = 0; i < sales.Rows.Count; i++)
            {
                try
                {
                   // A totalprice that fails to convert adds nothing: totals of 150, 250 and an
                   // empty value give 400.
                   sum_price += Convert.ToDouble(sales.Rows[i]["totalprice"].ToString());
                }
                catch (Exception)
                {

                }
            }
            // The stored service_charge is overwritten with the fresh total, not added to.
            string sql = "update   healthcare  set  service_charge=\"" + sum_price.ToString() + "\"  where  symptom_code=\"" + escape(symptom_code) + "\"  ";
            DBHelper.exec(sql);
        }
    }
}
