/*
 * Static data access for symptom records keyed by codes of the form S0000001. get_code derives the
 * next code from the highest stored one. The read methods join symptom with customer, pet and
 * pet_category, and lists also join employee, healthcare and overnight. remove_symptom deletes a
 * symptom together with its sales and the rows tied to them. All calls go through DBHelper and
 * read its shared result immediately.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Symptom
    {
        public static void remove_symptom(string symptom_code) {

            string query = "";

            // The sales are fetched before anything is deleted, because their sale_id values are
            // needed to remove the sale_detail and overnight rows keyed by sale.
            DataTable salelist = Sale.get_sale_by_code(symptom_code);
            for (int i = 0; i < salelist.Rows.Count; i++)
            {
                query = "delete  from  sale_detail  where  sale_id=@sale_id  ";
                DBHelper.exec(query, new MySqlParameter("@sale_id", salelist.Rows[i]["sale_id"].ToString()));
                query = "delete  from  overnight  where  sale_id=@sale_id  ";
                DBHelper.exec(query, new MySqlParameter("@sale_id", salelist.Rows[i]["sale_id"].ToString()));
            }


            // Each exec result is ignored, so a failed delete does not stop the later ones, and
            // the statements run one after another.
            query = "delete  from  appointment  where  symptom_code=@symptom_code  ";
            DBHelper.exec(query, new MySqlParameter("@symptom_code", symptom_code));

            query = "delete  from  sale  where  symptom_code=@symptom_code  ";
            DBHelper.exec(query, new MySqlParameter("@symptom_code", symptom_code));

            query = "delete  from  symptom  where  symptom_code=@symptom_code  ";
            DBHelper.exec(query, new MySqlParameter("@symptom_code", symptom_code));


            query = "delete  from  healthcare  where  symptom_code=@symptom_code  ";
            DBHelper.exec(query, new MySqlParameter("@symptom_code", symptom_code));


            query = "delete  from  servicecharge  where  symptom_code=@symptom_code  ";
            DBHelper.exec(query, new MySqlParameter("@symptom_code", symptom_code));
        }

        public static DataRow get_symptom_id(string symptom_code) {
            DataTable dt = new DataTable();

            string query = String.Format(""
                + "select *  "
                + ",concat(customer.firstname , ' ' , customer.lastname) as cus_fullname  "
                + ",pet.gender as pet_gener  "
                + ",if(pet.gender = 'F','เพศเมีย' , 'เพศผู้') as pet_gener_name  "
                + ",pet.name as pet_name  "
                + ",customer.firstname as cus_name"
                + ",customer.lastname as cus_lastname from symptom " +
            "  left join customer" +
            "  on  customer.customer_id = symptom.customer_id" +
            " left join pet " +
            "  on pet.pet_id = symptom.pet_id " +
            "   left join pet_category" +
            "  on pet_category.pet_category_id = pet.pet_category_id " +
            "  where  1=1 and   symptom.symptom_code= @symptom_code   limit  1");

            // A missing code returns null. pet_gener_name maps 'F' to one label and every other
            // value, NULL included, to the other.
            DBHelper.query(query, new MySqlParameter("@symptom_code", symptom_code));
            dt = DBHelper.getResult();
            if (dt.Rows.Count == 0)
                return null;
            return dt.Rows[0];
        }

        public static DataTable get_symptom_list(string keyword = "", string date = "", string status = "", string numday = "")
        {
            string add = "";
            List<MySqlParameter> parameters = new List<MySqlParameter>();
            // Only the check trims; the untrimmed date string is bound and compared for equality
            // with symptom_date.
            if(date.Trim() != "") {
                add += "  and symptom.symptom_date = @date ";
                parameters.Add(new MySqlParameter("@date", date));
            }

            // Always added. An empty keyword matches every row, since concat_ws skips NULL parts
            // and still yields a string for like.
            add += "  and  concat_ws(' ' , " +
                    "customer.firstname , customer.lastname , symptom.symptom_code )  like concat('%', @keyword, '%') ";
            parameters.Add(new MySqlParameter("@keyword", keyword));

             if(status != "") {
                add += "  and  healthcare_status =  @status ";
                parameters.Add(new MySqlParameter("@status", status));
             }

             // Only whether numday is non-empty matters; its value is never bound, and the clause
             // keeps symptoms that have at least one overnight row.
             if(numday != "") {
                add += String.Format( "  and  overnight.overnight_id IS NOT NULL" , "");
             }

            DataTable dt = new DataTable();
            // The outer joins on healthcare and overnight repeat a symptom once per matching row,
            // so two overnight rows give two result rows for one code.
            String query = String.Format(""
            + "select *  "
            + ",concat(employee.firstname , ' ' , employee.lastname) as emp_fullname  "
            + ",concat(customer.firstname , ' ' , customer.lastname) as cus_fullname  "
            + ",if(pet.gender = 'M' , 'เพศผู้' , 'เพศเมีย') as pet_gener from symptom " +
            "  left join customer" +
            "  on  customer.customer_id = symptom.customer_id" +
            " left join  employee " +
            "  on  employee. employee_id =symptom.employee_id " +
            " left join pet " +
            "  on pet.pet_id = symptom.pet_id " +
            "   left join pet_category" +
            "  on pet_category.pet_category_id = pet.pet_category_id " +
            " left  outer join healthcare" +
            "  on healthcare.symptom_code = symptom.symptom_code" +
            " left  outer join overnight" +
            "  on overnight.symptom_code = symptom.symptom_code" +
            " where  1=1 " +
            " " + add + "", "");

            DBHelper.query(query, parameters.ToArray());
            dt = DBHelper.getResult();
            return dt;
        }

        public static string get_code() {
            string query = "select * from  symptom  order by  symptom_code  desc  limit 1";
            DBHelper.query(query);
            DataTable dt = DBHelper.getResult();
            if (dt.Rows.Count == 1)
            {
                // Trace for S0000123: replacing S with a space gives " 0000123", which
                // Convert.ToInt32 parses to 123. Adding 1 gives 124, and D7 pads it to S0000124.
                // Sorting the codes as text finds the highest one only while every code keeps this
                // seven-digit width.
                string num = (Convert.ToInt32(dt.Rows[0]["symptom_code"].ToString().Replace('S', ' ')) + 1).ToString();
                return "S" + Convert.ToInt32(num).ToString("D7");
            }
            // An empty symptom table starts the sequence here.
            return "S0000001";
        }

    }
}
