/*
 * Builds bill listings and a single-bill report as DataTables from MySQL queries over sale and its
 * joined details, overnight stays, customers and service charges. Each method assembles SQL text,
 * runs it through DBHelper.query and then reads it with DBHelper.getResult, so those two calls
 * must stay in that order. Values placed inside quoted SQL literals pass through escape first.
 */
using System.Linq;
using System.Data;
using MySql.Data.MySqlClient;

namespace clinic.models
{
    class Bill
    {
        /// <summary>
        /// Returns null for null input and otherwise the MySqlHelper-escaped text.
        /// </summary>
        private static string escape(string value)
        {
            return value == null ? null : MySqlHelper.EscapeString(value);
        }

        public static DataTable search_bill_list (string start ="" , string end = "" , string cus = "" , string sale_id = "" , string BillStatus = "" )
        {
            string where = "";
            // The date range filter applies only when both start and end are given; one alone is
            // ignored.
            if (start != "" && end != "")
            {
                where += "  and (sale_date >= \"" + escape(start) + "\"  and sale_date <= \"" + escape(end) + "\" )  ";
            }
            if (cus != "")
            {
                where += " and  concat(customer.firstname , ' ' , customer.lastname)  like  \"%" + escape(cus) + "%\"  ";
            }
            if (BillStatus != "")
            {
                where += string.Format(" and  sale.is_pay = '{0}' " , escape(BillStatus));
            }
            // Rows are grouped per sale so the sale_detail totals add up, while SUM(DISTINCT)
            // keeps the joined overnight and service charges from counting once per detail row: a
            // sale with three detail lines and one overnight charge of 200 sums to 200, not 600.
            // An empty sale_id becomes like "%%" and matches every sale.
            string sql = "select  *,IF(overnight.overnight_id IS NULL,'F','T') as is_overnight , IF(servicecharge.sale_id IS NULL,'F','T') as is_servicecharge , sum( sale_detail.price * sale_detail.amount )  as F_sumsale , SUM(DISTINCT overnight.service_charge )   as  F_service_charge ,SUM(DISTINCT servicecharge.charge )  as F_charge ,IF(customer.customer_id IS NOT NULL , concat(customer.firstname , ' ' , customer.lastname),'ขายหน้าร้าน') as fullname   from sale  left join sale_detail    on sale.sale_id = sale_detail.sale_id    left join product    on product.product_id = sale_detail.product_id    left join overnight     on overnight.sale_id = sale.sale_id   left join customer     on customer.customer_id = sale.customer_id   left join servicecharge  on  servicecharge.sale_id = sale.sale_id where  1=1 and  sale.sale_id  like  \"%" + escape(sale_id) + "%\"  "+where+"  group  by  sale.sale_id  order by   sale.sale_id  asc  ";
            DataTable rows = new DataTable();
            DBHelper.query(sql);
            rows = DBHelper.getResult();
            return rows;
        }
        public static DataTable get_bill_report(string sale_id)
        {
            string sql = "select  *,IF(overnight.overnight_id IS NULL,'F','T') as is_overnight , IF(servicecharge.sale_id IS NULL,'F','T') as is_servicecharge   from sale  left join sale_detail    on sale.sale_id = sale_detail.sale_id    left join product    on product.product_id = sale_detail.product_id    left join overnight     on overnight.sale_id = sale.sale_id   left join customer     on customer.customer_id = sale.customer_id   left join servicecharge  on  servicecharge.sale_id = sale.sale_id where  sale.sale_id =\"" + escape(sale_id) + "\"  order by   sale_detail.sale_detail_id   asc  ";
            DataTable rows = new DataTable();
            DBHelper.query(sql);
            rows = DBHelper.getResult();
            // Reading Rows[0] requires the sale to exist. The overnight and service-charge flags
            // and amounts repeat on every joined row, so the first row stands for the whole sale.
            string overnight = rows.Rows[0]["is_overnight"].ToString();
            string sercharg = rows.Rows[0]["is_servicecharge"].ToString();
            if (overnight == "T")
            {
                // add แถวพิเศษ
                DataRow row = rows.NewRow();
                row["name"] = "ค่าพักค้างคืน (คืนล่ะ " + AppConfig.overnight.ToString() + " บาท)";
                row["price"] = AppConfig.overnight.ToString();
                row["amount"] = rows.Rows[0]["num_days"].ToString();
                row["sumprice"] = rows.Rows[0]["service_charge"].ToString();
                row["product_id1"] = "0";
                row["sale_date"] = rows.Rows[0]["sale_date"].ToString();
                row["sale_id"] = sale_id;
                rows.Rows.Add(row);
            }
            if (sercharg == "T")
            {
                // add แถวพิเศษ
                DataRow row = rows.NewRow();
                row["name"] = "ค่าธรรมเนียมการรักษา ";
                row["price"] = rows.Rows[0]["charge"].ToString();
                row["amount"] =  "1";
                row["sumprice"] = rows.Rows[0]["charge"].ToString();
                row["product_id1"] = "0";
                row["sale_date"] = rows.Rows[0]["sale_date"].ToString();
                row["sale_id"] = sale_id;
                rows.Rows.Add(row);
            }
            // This check comes after the extra rows are built because they copy values from row 0.
            // A sale with no detail lines yields one all-null detail row from the left join, and
            // that row is dropped here.
            if (rows.Rows[0]["sale_detail_id"].ToString() == "")
            {
                rows.Rows.RemoveAt(0);
            }
            // product_id1 is rewritten as a 1-based line number, so one detail row plus an
            // overnight row become 1 and 2.
            for (int i = 0; i < rows.Rows.Count; i++)
            {
                rows.Rows[i]["product_id1"] = i + 1;
            }
            return rows;
        }

      
    }
}
